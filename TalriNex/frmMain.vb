' Runs a contact sync between Outlook and a remote service from one form. btnSync_Click checks the
' settings and builds an empty contact table. It has OutlookBO fill that table with changed
' contacts, then, as the settings allow, uploads them in batches, downloads new and changed
' contacts, and pulls job results. Each stage is a Boolean function that reports through
' ErrorMessage and returns False, so the handler just returns and its Finally closes the worker
' and restores the buttons. Progress goes to pbStatus and to rtbStatus, newest line first, and
' DoEvents keeps the form responsive so btnStop can set the stop flag mid-run.
Imports TalriNex.Outlander
Imports Cyvonia.Core.Common
Imports System.Collections.Specialized

Public Class frmMain

#Region "Module Level Variables"
    ''' <summary>
    ''' Outlook worker, created anew on every sync click. Its events feed the handlers below, and
    ''' the Finally of btnSync_Click closes it.
    ''' </summary>
    Private _olBO As OutlookBO
    ''' <summary>
    ''' Client for the remote service, created per sync and set to Nothing in the Finally. Every
    ''' call on it returns an empty string on success or the error text.
    ''' </summary>
    Private _oSync As TalriNex.Outlander.Sync
    ''' <summary>
    ''' Holds only _contactTbl, named "Contacts". InitializeUploadDataset rebuilds both on every
    ''' sync, and TransmitContactDataset clones them for upload batches.
    ''' </summary>
    Private _contactDS As DataSet
    Private _contactTbl As DataTable
    Private _max_transfer_amount As Integer = 5
    ''' <summary>
    ''' New dictionary per sync, filled by LoadNewAndChangedContacts together with _contactTbl.
    ''' </summary>
    Private _contact_email_entrys As StringDictionary
    ''' <summary>
    ''' Cleared at the start of each sync and set by btnStop. btnSync_Click checks it only between
    ''' stages, so a stop skips the later stages; the Outlook stage is also told to stop through
    ''' StopProcessing.
    ''' </summary>
    Private _stop_process As Boolean = False
    Private _error_message As String
#End Region

#Region "Properties"
    ''' <summary>
    ''' Setting a non-empty message also posts it to the status box. Setting "" only clears the
    ''' stored text, which InitializeSyncProcess does at the start of each run.
    ''' </summary>
    Public Property ErrorMessage() As String
        Get
            Return _error_message
        End Get
        Set(ByVal Value As String)
            _error_message = Value
            If _error_message <> "" Then
                PostStatus = _error_message
            End If
        End Set
    End Property
    ''' <summary>
    ''' The three Post properties each prepend a time-stamped line, so the newest message is always
    ''' at the top of rtbStatus.
    ''' </summary>
    Public WriteOnly Property PostError() As String
        Set(ByVal Value As String)
            ' "hh" is the 12-hour clock with no AM/PM marker, so 2:05:09 PM shows as 02:05:09.
            ' DoEvents repaints the box and lets a Stop click through while the sync runs on the
            ' UI thread.
            rtbStatus.Text = Now.ToString("hh:mm:ss") & " Error: " & Value & vbCrLf & rtbStatus.Text
            Application.DoEvents()
        End Set
    End Property
    Public WriteOnly Property PostWarning() As String
        Set(ByVal Value As String)
            rtbStatus.Text = Now.ToString("hh:mm:ss") & " WARNING: " & Value & vbCrLf & rtbStatus.Text
            Application.DoEvents()
        End Set
    End Property
    Public WriteOnly Property PostStatus() As String
        Set(ByVal Value As String)
            rtbStatus.Text = Now.ToString("hh:mm:ss") & ": " & Value & vbCrLf & rtbStatus.Text
            Application.DoEvents()
        End Set
    End Property
#End Region

#Region "Event Handlers"
    Public Sub OutlookStoppedEvent()
        PostStatus = _olBO.StatusMessage
    End Sub
    ''' <summary>
    ''' Hooked to the worker's events in btnSync_Click; each handler reads the matching message
    ''' property from _olBO when the event fires.
    ''' </summary>
    Public Sub OutlookStatusEvent()
        PostStatus = _olBO.StatusMessage
    End Sub
    Public Sub OutlookWarningEvent()
        PostWarning = _olBO.WarningMessage
    End Sub
    Public Sub OutlookErrorEvent()
        PostError = _olBO.ErrorMessage
    End Sub
    ''' <summary>
    ''' Resets the bar to run from zero to the count the worker found. The empty Catch absorbs any
    ''' out-of-range value, so a progress problem never aborts the sync.
    ''' </summary>
    Public Sub OutlookFoundContacts()
        Try
            pbStatus.Minimum = 0
            pbStatus.Maximum = _olBO.FoundContacts
            pbStatus.Value = 0
        Catch ex As Exception

        End Try
    End Sub
    Public Sub OutlookProcessedContacts()
        Try
            ' The worker's count is added rather than assigned, so it is treated as an increment.
            ' A Value past Maximum throws, and the empty Catch leaves the bar where it was.
            pbStatus.Value += _olBO.ProcessedContacts
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Sync Process"
    ''' <summary>
    ''' Runs the stages in a fixed order: validate settings, initialise, wire up the worker, load
    ''' changed contacts, upload, download, and gather results. Every Return inside the Try still
    ''' passes through the Finally, so the Outlook worker is closed and the buttons are restored on
    ''' success, on failure and on an early exit.
    ''' </summary>
    Private Sub btnSync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSync.Click
        Try
            Dim last_sync_time As DateTime
            Dim execution_time As DateTime
            Dim error_msg As String

            ' Clears a stop left over from the previous run; otherwise every stage after loading
            ' would be skipped.
            _stop_process = False
            ' Make sure you have put in the service key
            If My.Settings.ServiceKey.ToString = "" Then
                ErrorMessage = "Please go to the 'Settings' option under the 'View' menu and enter your ServiceKey under the 'General' tab."
                Return
            End If

            ' Put in normal error handline routines
            If My.Settings.SelectedFolders.Count = 0 Then
                ErrorMessage = "Please go to the 'Settings' option under the 'View' menu and choose at least one folder under the 'Folders' tab."
                Return
            End If

            ' Start up the processing.
            PostStatus = "Initializing"
            ' InitializeSyncProcess hides Sync and shows Stop before any long work starts.
            If Not InitializeSyncProcess() Then Return

            ' Spawn an object to let you work with Outlook
            _olBO = New OutlookBO
            ' The handlers are attached to a brand-new worker on each run, so no event is ever
            ' handled twice.
            AddHandler _olBO.StatusEvent, AddressOf OutlookStatusEvent
            AddHandler _olBO.WarningEvent, AddressOf OutlookWarningEvent
            AddHandler _olBO.ErrorEvent, AddressOf OutlookErrorEvent
            AddHandler _olBO.FoundContactsWaiting, AddressOf OutlookFoundContacts
            AddHandler _olBO.ProcessedContactsWaiting, AddressOf OutlookProcessedContacts

            'You can put in livesync here, but I would rather put in http here for testing purposes.
            _oSync = New TalriNex.Outlander.Sync

            'Create My Upload Dataset
            If Not InitializeUploadDataset() Then Return

            'Get all the contacts from outlook that have changed since my last sync

            PostStatus = "Finding Contacts"
            ' Taken before the Outlook scan, not after the upload. An edit made while the scan and
            ' upload run is then newer than the saved LastUploadTime and is sent again on the next
            ' sync.
            execution_time = Now
            _contact_email_entrys = New StringDictionary
            ' The call fills _contactTbl in place, so InitializeUploadDataset must already have
            ' given the table its columns. On False, the worker's own ErrorMessage explains why.
            If Not _olBO.LoadNewAndChangedContacts( _
                My.Settings.SelectedFolders, _
                My.Settings.LastUploadTime, _
                My.Settings.SelectedFields, _
                My.Settings.CreateListTextFiles, _
                My.Settings.CreateSeperateLists, _
                _contactTbl, _
                _contact_email_entrys _
                ) Then
                ErrorMessage = _olBO.ErrorMessage
                Return
            End If

            ' Skipped when Stop was pressed during the Outlook scan, because the row count may
            ' then be partial.
            If Not _stop_process Then PostStatus = "Found " & _contactTbl.Rows.Count & " Contacts with Email Addresses"

            'Send all my outlook contacts up to cyvonia using Upload or my normal sync
            If Not _stop_process And My.Settings.Upload Then

                'Remove the old lists from cyvonia
                PostStatus = "Removing all old sync lists"
                ' The old lists are removed before the upload starts, so a failure here stops the
                ' run before any contact is sent.
                error_msg = _oSync.RemoveAllSyncLists(My.Settings.ServiceKey)
                If error_msg <> "" Then
                    ErrorMessage = error_msg
                    Return
                End If
                If My.Settings.CreateSeperateLists Then
                    PostStatus = "Uploading " & _contactTbl.Rows.Count & " contacts"
                Else
                    PostStatus = "Uploading " & _contactTbl.Rows.Count & " contacts changed since " & My.Settings.LastUploadTime
                End If

                ' Upload the current contacts to cyvonia
                If Not TransmitContactDataset() Then Return
                ' Reached only if every batch succeeded, because a failed batch returns first. The
                ' next run therefore starts again from the previous upload time.
                My.Settings.LastUploadTime = execution_time
                My.Settings.Save()
            End If

            ' Download All the records in any http stream can be done without transmitting a record
            If Not _stop_process And Not My.Settings.CreateSeperateLists And My.Settings.Download Then
                ' Captured before the download for the same reason as execution_time: a change
                ' made during the download falls after the saved time.
                last_sync_time = Now

                ' Tell what we are getting
                PostStatus = "Receiving New and Changed Records since " & My.Settings.LastDownloadTime
                If Not ReceiveNewAndChangedContacts() Then Return
                My.Settings.LastDownloadTime = last_sync_time
                My.Settings.Save()
            End If

            'Get all the jobs results 
            If Not _stop_process And My.Settings.Results Then

                'Tell me what type of processing you are doing
                PostStatus = "Gathering all available job results"

                If Not ReceiveResultsDataset() Then Return
            End If

            PostStatus = "Done"

        Catch eh As Exception
            ' Any unexpected exception is posted with a "Sync:" prefix, and the Finally below
            ' still runs.
            ErrorMessage = "Sync: " & eh.Message
        Finally
            ' Close is called whether the run ended normally, returned early or threw.
            If Not _olBO Is Nothing Then _olBO.Close()

            _oSync = Nothing
            CleanUp()
        End Try

    End Sub

    ''' <summary>
    ''' Swaps the buttons so Stop can be used during the run, and clears the last error. Any stored
    ''' time that prints as empty is set to a fixed early timestamp, so the later stages and status
    ''' lines always have a time to use.
    ''' </summary>
    Private Function InitializeSyncProcess() As Boolean
        Try
            btnSync.Visible = False
            btnStop.Visible = True
            PostStatus = "Initializing Sync Process"
            ErrorMessage = ""

            If My.Settings.LastUploadTime.ToString = "" Then My.Settings.LastUploadTime = "1/1/1970 00:00:00"
            If My.Settings.LastDownloadTime.ToString = "" Then My.Settings.LastDownloadTime = "1/1/1970 00:00:00"

            ' Return back that you worked
            Return True

        Catch eh As Exception
            ErrorMessage = "InitializeSyncProcess: " & eh.Message
            Return False
        End Try


    End Function
    ''' <summary>
    ''' Called only from the Finally of btnSync_Click; it brings back Sync and hides Stop.
    ''' </summary>
    Private Sub CleanUp()
        btnSync.Visible = True
        btnStop.Visible = False
    End Sub
    ''' <summary>
    ''' Builds the upload table: five fixed columns, then one column per selected field, in the
    ''' order of the settings. If a field name repeats a fixed column or another field, such as
    ''' "Categories", Columns.Add throws and the method returns False.
    ''' </summary>
    Private Function InitializeUploadDataset() As Boolean
        Try
            Dim cols(1) As DataColumn
            Dim sField As String

            PostStatus = "Initializing Upload Dataset"

            _contactDS = New DataSet
            _contactTbl = New DataTable
            _contactTbl.TableName = "Contacts"
            _contactDS.Tables.Add(_contactTbl)

            _contactTbl.Columns.Add("Categories", GetType(String))
            _contactTbl.Columns.Add("EntryID", GetType(String))
            _contactTbl.Columns.Add("Source", GetType(String))
            _contactTbl.Columns.Add("FolderName", GetType(String))
            _contactTbl.Columns.Add("LastModificationTime", GetType(DateTime))

            For Each sField In My.Settings.SelectedFields
                ' A DataColumn created without a type holds strings.
                cols(0) = New DataColumn
                cols(0).ColumnName = sField
                _contactTbl.Columns.Add(cols(0))
            Next

            Return True
        Catch eh As Exception
            ErrorMessage = "InitializeDataset: " & eh.Message
            Return False
        End Try

    End Function
#End Region

#Region "Outgoing Contacts Handling"
    ''' <summary>
    ''' Sends one batch through the Sync client; UploadContacts fills inserted and updated through
    ''' the ByRef parameters. On success, the batch size is added to the bar and the batch table is
    ''' emptied, so the same DataSet can take the next batch.
    ''' </summary>
    Private Function TransmitContactRows(ByVal xDS As DataSet, ByRef inserted As Integer, ByRef updated As Integer) As Boolean
        Dim number_processed As Integer = 0
        Dim xNow As DateTime = Now
        Dim sMsg As String

        Try
            sMsg = _oSync.UploadContacts(My.Settings.ServiceKey, Now(), My.Settings.CreateSeperateLists, xDS, number_processed, inserted, updated)

            If sMsg <> "" Then
                ErrorMessage = "TransmitContactRows: " & sMsg
                Return False
            Else

                'Display my progress
                pbStatus.Value += xDS.Tables("Contacts").Rows.Count
                ' Without this clear, each later batch would send again every row already sent.
                xDS.Tables("Contacts").Rows.Clear()
                xDS.AcceptChanges()
                Application.DoEvents()
                Return True
            End If

        Catch eh As Exception
            ErrorMessage = "TransmitContactRows: " & eh.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Copies the loaded contacts into a schema-only clone and sends one batch each time
    ''' MaxTransferAmount rows have built up, then sends the rest. For example, 12 rows with a limit
    ''' of 5 go out as 5, 5 and 2. If 7 are inserted and 3 updated, the summary reports 2 ignored.
    ''' </summary>
    Private Function TransmitContactDataset() As Boolean
        Dim total As Integer = _contactTbl.Rows.Count
        Dim inserted_total As Integer = 0
        Dim updated_total As Integer = 0
        Dim inserted As Integer
        Dim updated As Integer
        Dim tbl_row As DataRow
        Dim new_row As DataRow
        Dim tmp_ds As DataSet
        Dim tmp_tbl As DataTable
        Dim contact_col As DataColumn
        Dim row_count As Integer

        Try
            PostStatus = "Transmitting Contacts"

            ' Clone copies the tables and columns only, so tmp_tbl starts empty.
            tmp_ds = _contactDS.Clone
            tmp_tbl = tmp_ds.Tables("Contacts")

            ' Set up my ProgressBar
            pbStatus.Minimum = 0
            pbStatus.Maximum = total
            pbStatus.Value = 0

            row_count = 0
            inserted = 0
            updated = 0

            ' Move all my finds into my upload DataTable
            For Each tbl_row In _contactTbl.Rows
                new_row = tmp_tbl.NewRow
                For Each contact_col In _contactTbl.Columns
                    ' Columns are copied by name; the clone has the same layout as _contactTbl.
                    new_row(contact_col.ColumnName) = tbl_row(contact_col.ColumnName)
                Next
                tmp_tbl.Rows.Add(new_row)
                ' Marks the new row as Unchanged in the batch DataSet.
                tmp_ds.AcceptChanges()

                row_count += 1

                ' Upload all my contacts
                If row_count = My.Settings.MaxTransferAmount Then
                    inserted = 0
                    updated = 0
                    If Not TransmitContactRows(tmp_ds, inserted, updated) Then Return False
                    inserted_total += inserted
                    updated_total += updated
                    row_count = 0
                End If
            Next

            ' Sends the rows left over after the last full batch; nothing is sent when the total
            ' was an exact multiple of the limit.
            If tmp_tbl.Rows.Count > 0 Then
                inserted = 0
                updated = 0
                If Not TransmitContactRows(tmp_ds, inserted, updated) Then Return False
                inserted_total += inserted
                updated_total += updated
                row_count = 0
            End If

            ' Ignored is whatever the service neither inserted nor updated, for example 12 - (7 +
            ' 3) = 2.
            PostStatus = "Inserted: " & inserted_total & ", Updated: " & updated_total & ", Ignored: " & total - (inserted_total + updated_total)
            Return True

        Catch eh As Exception
            ErrorMessage = "TransmitContactDataset: " & eh.Message
            Return False
        End Try
    End Function

#End Region

#Region "Incoming Results handling"
    ''' <summary>
    ''' Pulls job results page by page with GetJobResults, passing the ConsumedResults table back on
    ''' every call. Each page ConsumeResults applies appends to that table. The loop ends on an
    ''' error text, or when a call returns no results and the consumed table is empty.
    ''' </summary>
    Private Function ReceiveResultsDataset() As Boolean
        Dim xDS As DataSet
        Dim sError As String = ""
        Dim xResultDS As DataSet
        Dim total_records As Integer = -1
        Dim first_time As Boolean = True

        Try

            ' Create my new consumed dataset
            xDS = InitializeConsumedResultsDataset()
            If xDS Is Nothing Then Return False

            ' The bar counts down. If the first call reports 30 records, Maximum and Value both
            ' become 30, and after 10 rows are consumed Value is 20.
            Do
                ' Cleared before each call, so a call that returns nothing is not mistaken for the
                ' previous page.
                xResultDS = Nothing
                sError = _oSync.GetJobResults(My.Settings.ServiceKey, Now, My.Settings.MaxTransferAmount, xDS, xResultDS, total_records)
                ' The range is set once, from the total the first call reports.
                If first_time Then
                    pbStatus.Minimum = 0
                    pbStatus.Maximum = total_records
                    pbStatus.Value = total_records
                    first_time = False
                End If

                If Not xResultDS Is Nothing Then
                    ' Because ConsumeResults takes resultDS ByRef and sets it to Nothing, after a
                    ' good page xResultDS is Nothing. The loop then goes on only while the
                    ' consumed table holds rows.
                    If Not ConsumeResults(xResultDS, xDS) Then Return False
                End If

                'Show progress
                If xDS.Tables("ConsumedResults").Rows.Count > 0 Then
                    PostStatus = "Processed " & xDS.Tables("ConsumedResults").Rows.Count & " results"
                    pbStatus.Value -= xDS.Tables("ConsumedResults").Rows.Count
                End If

            Loop Until sError <> "" Or _
                (xResultDS Is Nothing And xDS.Tables("ConsumedResults").Rows.Count = 0)

            If sError <> "" Then
                ErrorMessage = "ReceiveResultsDataset (Sync): " & sError
                Return False
            End If

            Return True
        Catch eh As Exception
            ErrorMessage = "ReceiveResultsDataset: " & eh.Message
            Return False
        End Try

    End Function

#End Region

#Region "Incoming Contacts Handling"
    ''' <summary>
    ''' Same paging pattern as ReceiveResultsDataset, for contacts changed on the service since
    ''' LastDownloadTime. Each page goes to ConsumeNewAndChangedContacts, which records every
    ''' applied contact in ConsumedContacts; that table is passed back on the next call.
    ''' </summary>
    Private Function ReceiveNewAndChangedContacts() As Boolean
        Dim tmp_ds As DataSet
        Dim new_changed_ds As DataSet
        Dim total_records As Integer = -1
        Dim first_time As Boolean = True
        Dim sErr As String

        Try
            new_changed_ds = New DataSet
            tmp_ds = InitializeConsumedContactsDataset()
            If tmp_ds Is Nothing Then Return False

            Do
                ' Cleared before each call for the same reason as in ReceiveResultsDataset;
                ' ConsumeNewAndChangedContacts also sets it to Nothing through its ByRef
                ' parameter.
                new_changed_ds = Nothing
                sErr = _oSync.DownloadNewAndChangedContacts( _
                    My.Settings.ServiceKey, _
                    Now, _
                    My.Settings.LastDownloadTime, _
                    My.Settings.MaxTransferAmount, _
                    tmp_ds, _
                    new_changed_ds, _
                    total_records _
                    )

                'Show progress
                If first_time Then
                    pbStatus.Minimum = 0
                    ' As with results, the bar starts full at the reported total and is lowered by
                    ' the consumed rows.
                    pbStatus.Maximum = total_records
                    pbStatus.Value = total_records
                    first_time = False
                End If

                'Process the changes
                If Not new_changed_ds Is Nothing Then

                    'Consume these changes
                    If Not ConsumeNewAndChangedContacts(new_changed_ds, tmp_ds) Then Return False

                End If
                If tmp_ds.Tables("ConsumedContacts").Rows.Count > 0 Then
                    PostStatus = "Processed " & tmp_ds.Tables("ConsumedContacts").Rows.Count & " results"
                    pbStatus.Value -= tmp_ds.Tables("ConsumedContacts").Rows.Count
                End If


            Loop Until sErr <> "" Or (new_changed_ds Is Nothing And tmp_ds.Tables("ConsumedContacts").Rows.Count = 0)
            If sErr <> "" Then
                ' The service's text is posted without a method prefix.
                ErrorMessage = sErr
                Return False
            Else
                Return True
            End If
        Catch eh As Exception
            ErrorMessage = "ReceiveNewAndChangedContacts: " & eh.Message
            Return False
        End Try

    End Function

#End Region

#Region "Consume New or Changed Records"

    ''' <summary>
    ''' Applies the four result tables in a fixed order, each one adding rows to ConsumedResults. If
    ''' a table is missing from the page, that handler's loop throws, and it returns False with its
    ''' own prefix.
    ''' </summary>
    Private Function ConsumeResults(ByRef resultDS As DataSet, ByRef consumedDS As DataSet) As Boolean
        Try

            If Not ConsumeDeliveries(resultDS.Tables("Delivery"), consumedDS) Then Return False
            If Not ConsumeOpens(resultDS.Tables("Open"), consumedDS) Then Return False
            If Not ConsumeClicks(resultDS.Tables("Click"), consumedDS) Then Return False
            If Not ConsumeUnsubscribes(resultDS.Tables("Unsubscribe"), consumedDS) Then Return False

            ' If you made it here you are in good shape so clear and return
            resultDS = Nothing
            ' Reached only when all four handlers succeeded. The Nothing above clears the caller's
            ' variable, because resultDS is ByRef.
            Return True
        Catch eh As Exception
            ErrorMessage = "ConsumeResults: " & eh.Message
            Return False

        End Try
    End Function


#Region "Consume Results Handlers"
    ''' <summary>
    ''' Writes one Outlook journal item per delivery row and records the row's id in
    ''' ConsumedResults. A "Sent" status is used as the subject alone; any other status gets its
    ''' description added, so "Bounced" with "Mailbox full" becomes "Bounced: Mailbox full".
    ''' </summary>
    Private Function ConsumeDeliveries(ByRef tbl As DataTable, ByRef consumedDS As DataSet) As Boolean
        Dim oRow As DataRow
        Dim sBody As String
        Dim sJournalSubject As String

        Try
            For Each oRow In tbl.Rows

                'Create a clean new row
                Dim newRow As DataRow = consumedDS.Tables("ConsumedResults").NewRow
                newRow("id") = oRow("id")

                If oRow("status").ToString.Equals("Sent") Then
                    sJournalSubject = oRow("status").ToString
                Else
                    sJournalSubject = oRow("status") & ": " & oRow("status_description").ToString()
                End If

                sBody = oRow("view_doc_url").ToString()

                ' Implicit conversion from the row value; a null event_time throws, and the whole
                ' handler returns False.
                Dim oEventTime As Date = oRow("event_time")

                If _olBO.CreateEmailJournalItem(oRow("entry_id").ToString, oRow("job_number").ToString, oRow("roster_ordinal").ToString, oRow("id").ToString, oRow("subject").ToString, sJournalSubject, sBody, oEventTime) Then
                    ' A failed journal item does not stop the loop. The row is still marked
                    ' consumed, and the Outlook error is stored with it.
                    newRow("process_error") = ""
                Else
                    newRow("process_error") = _olBO.ErrorMessage
                End If

                ' Put this resluts into the consumed resultes and clear out what i put in
                consumedDS.Tables("ConsumedResults").Rows.Add(newRow)
            Next

            ' Clear out my table
            tbl.Rows.Clear()
            ' The page's rows are cleared only after every row has been recorded as consumed.
            tbl.AcceptChanges()

            ' Leave on how you left off 
            Return True
        Catch eh As Exception
            ErrorMessage = "ConsumeDeliveries: " & eh.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Same flow as ConsumeDeliveries, with the fixed journal subject "Opened".
    ''' </summary>
    Private Function ConsumeOpens(ByRef tbl As DataTable, ByRef consumedDS As DataSet) As Boolean
        Dim oRow As DataRow
        Dim sJournalSubject As String
        Dim sBody As String

        Try
            For Each oRow In tbl.Rows

                'Create a clean new row
                Dim newRow As DataRow = consumedDS.Tables("ConsumedResults").NewRow
                newRow("id") = oRow("id")

                sJournalSubject = "Opened"
                sBody = oRow("view_doc_url").ToString()

                ' Here event_time goes through its string form, so it is parsed back into a Date
                ' using the current culture.
                Dim oEventTime As Date = oRow("event_time").ToString()

                If _olBO.CreateEmailJournalItem(oRow("entry_id").ToString, oRow("job_number").ToString, oRow("roster_ordinal").ToString, oRow("id").ToString, oRow("subject").ToString, sJournalSubject, sBody, oEventTime) Then
                    newRow("process_error") = ""
                Else
                    newRow("process_error") = _olBO.ErrorMessage
                End If

                ' Put this resluts into the consumed resultes and clear out what i put in
                consumedDS.Tables("ConsumedResults").Rows.Add(newRow)
            Next

            ' Clear out my table
            tbl.Rows.Clear()
            tbl.AcceptChanges()

            ' Leave on how you left off 
            Return True
        Catch eh As Exception
            ErrorMessage = "ConsumeOpens: " & eh.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Same flow as ConsumeDeliveries; the subject is "Clicked: " followed by the row's
    ''' click_details.
    ''' </summary>
    Private Function ConsumeClicks(ByRef tbl As DataTable, ByRef consumedDS As DataSet) As Boolean
        Dim oRow As DataRow
        Dim sBody As String

        Try
            For Each oRow In tbl.Rows

                'Create a clean new row
                Dim newRow As DataRow = consumedDS.Tables("ConsumedResults").NewRow
                newRow("id") = oRow("id")

                Dim sJournalSubject As String = "Clicked: " & oRow("click_details").ToString()

                sBody = oRow("view_doc_url").ToString()
                Dim oEventTime As Date = oRow("event_time")

                If _olBO.CreateEmailJournalItem(oRow("entry_id").ToString, oRow("job_number").ToString, oRow("roster_ordinal").ToString, oRow("id").ToString, oRow("subject").ToString, sJournalSubject, sBody, oEventTime) Then
                    newRow("process_error") = ""
                Else
                    newRow("process_error") = _olBO.ErrorMessage
                End If

                ' Put this resluts into the consumed resultes and clear out what i put in
                consumedDS.Tables("ConsumedResults").Rows.Add(newRow)
            Next

            ' Clear out my table
            tbl.Rows.Clear()
            tbl.AcceptChanges()

            ' Leave on how you left off 
            Return True
        Catch eh As Exception
            ErrorMessage = "ConsumeClicks: " & eh.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Same flow as ConsumeDeliveries, with the fixed subject "Unsubscribed".
    ''' </summary>
    Private Function ConsumeUnsubscribes(ByRef tbl As DataTable, ByRef consumedDS As DataSet) As Boolean
        Dim oRow As DataRow
        Dim sBody As String

        Try
            For Each oRow In tbl.Rows

                'Create a clean new row
                Dim newRow As DataRow = consumedDS.Tables("ConsumedResults").NewRow
                newRow("id") = oRow("id")

                Dim sJournalSubject As String = "Unsubscribed"
                sBody = oRow("view_doc_url").ToString()

                Dim oEventTime As Date = oRow("event_time")
                If _olBO.CreateEmailJournalItem(oRow("entry_id").ToString, oRow("job_number").ToString, oRow("roster_ordinal").ToString, oRow("id").ToString, oRow("subject").ToString, sJournalSubject, sBody, oEventTime) Then
                    newRow("process_error") = ""
                Else
                    newRow("process_error") = _olBO.ErrorMessage
                End If

                ' Put this resluts into the consumed resultes and clear out what i put in
                consumedDS.Tables("ConsumedResults").Rows.Add(newRow)
            Next

            ' Clear out my table
            tbl.Rows.Clear()
            tbl.AcceptChanges()

            ' Leave on how you left off 
            Return True
        Catch eh As Exception
            ErrorMessage = "ConsumeUnsubscribes: " & eh.Message
            Return False
        End Try

    End Function

#End Region

#Region "Consume New and Changed Contacts"
    ''' <summary>
    ''' New contacts are created before changed ones are merged. On success, the ByRef Nothing
    ''' clears the caller's new_changed_ds, which the download loop depends on to stop.
    ''' </summary>
    Private Function ConsumeNewAndChangedContacts(ByRef newAndChangedContactDS As DataSet, ByRef consumedDS As DataSet) As Boolean
        Try
            If Not ConsumeNewContacts(newAndChangedContactDS.Tables("NewContacts"), newAndChangedContactDS.Tables("NewContactCategories"), consumedDS) Then Return False
            If Not ConsumeChangedContacts(newAndChangedContactDS.Tables("ChangedContacts"), newAndChangedContactDS.Tables("ChangedContactCategories"), consumedDS) Then Return False
            ' If you made it here you are in good shape so clear and return
            newAndChangedContactDS = Nothing
            Return True
        Catch eh As Exception
            ErrorMessage = "ConsumeResults: " & eh.Message
            Return False

        End Try
    End Function
    ''' <summary>
    ''' Creates each new contact in Outlook and records its address and new entry ID as consumed.
    ''' </summary>
    Private Function ConsumeNewContacts(ByVal contactTbl As DataTable, ByVal categoryTbl As DataTable, ByVal consumeDS As DataSet) As Boolean
        Dim oRow As DataRow
        Dim sEntryID As String

        Try
            For Each oRow In contactTbl.Rows
                ' Categories of a new contact are matched on its email address, while changed
                ' contacts are matched on entry ID.
                sEntryID = _olBO.CreateContact(ServiceValues(oRow, ContactCategories(categoryTbl, "email_address", oRow("Email1Address").ToString)))
                ' An empty entry ID counts as failure and ends the page. Contacts created earlier
                ' in the loop stay recorded as consumed.
                If sEntryID = "" Then Return False
                AddConsumedContact(consumeDS, oRow("Email1Address").ToString, sEntryID)
            Next
            Return True
        Catch eh As Exception
            ErrorMessage = "ConsumeNewContacts: " & eh.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Takes the service's values for each changed contact that has not changed locally since the
    ''' last download. When both changed, ConflictResolution decides: "Cyvonia" takes the service's
    ''' values, "Local" keeps the local ones (saved again, so the next upload sends them), "Nothing"
    ''' leaves both, and "Ask" lets the user choose. Every contact is recorded as consumed, one
    ''' that is no longer in Outlook too.
    ''' </summary>
    Private Function ConsumeChangedContacts(ByVal contactTbl As DataTable, ByVal categoryTbl As DataTable, ByVal consumeDS As DataSet) As Boolean
        Dim oRow As DataRow
        Dim sEntryID As String
        Dim cyvonia_values As NameValueCollection
        Dim local_values As NameValueCollection
        Dim local_time As DateTime
        Dim choice As String

        Try
            For Each oRow In contactTbl.Rows
                sEntryID = oRow("EntryID").ToString
                cyvonia_values = ServiceValues(oRow, ContactCategories(categoryTbl, "entry_id", sEntryID))
                local_values = New NameValueCollection
                If _olBO.LoadContact(sEntryID, local_values, local_time) Then
                    ' A result of zero or less means the local copy was last modified no later
                    ' than the last download, so the service values win. With LastDownloadTime at
                    ' 10:00:00, a local time of 09:59:30 gives -30 and takes them; 10:00:05 gives
                    ' 5 and goes to conflict resolution.
                    If DateDiff(DateInterval.Second, My.Settings.LastDownloadTime, local_time) <= 0 Then
                        choice = "Cyvonia"
                    ElseIf My.Settings.ConflictResolution = "Cyvonia" Or My.Settings.ConflictResolution = "Local" Or My.Settings.ConflictResolution = "Nothing" Then
                        choice = My.Settings.ConflictResolution
                    Else
                        choice = AskConflict(local_values, cyvonia_values)
                    End If
                    ' A "Nothing" choice matches neither branch, so the contact is left as it is.
                    If choice = "Cyvonia" Then
                        If Not _olBO.UpdateContact(sEntryID, cyvonia_values) Then Return False
                    ElseIf choice = "Local" Then
                        If Not _olBO.UpdateContact(sEntryID, local_values) Then Return False
                    End If
                End If
                ' Recorded even when LoadContact failed or no update was made.
                AddConsumedContact(consumeDS, oRow("Email1Address").ToString, sEntryID)
            Next
            Return True
        Catch eh As Exception
            ErrorMessage = "ConsumeChangedContacts: " & eh.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Records a downloaded contact as taken, with the entry ID it has in Outlook.
    ''' </summary>
    Private Sub AddConsumedContact(ByVal consumeDS As DataSet, ByVal emailAddress As String, ByVal entryID As String)
        ' record_ordinal is AutoIncrement, so only the two data columns are set.
        Dim newRow As DataRow = consumeDS.Tables("ConsumedContacts").NewRow
        newRow("email_address") = emailAddress
        newRow("entry_id") = entryID
        consumeDS.Tables("ConsumedContacts").Rows.Add(newRow)
    End Sub
    ''' <summary>
    ''' Shows the fields whose values differ and returns the version chosen: "Cyvonia", "Local" or
    ''' "Nothing".
    ''' </summary>
    Private Function AskConflict(ByVal localValues As NameValueCollection, ByVal cyvoniaValues As NameValueCollection) As String
        ' Lists only keys that the service values carry. A key missing locally reads as Nothing,
        ' which VB compares equal to "", so a missing local value against an empty service value
        ' is not shown. Closing the dialog any way other than Yes or No returns "Nothing".
        Dim dlg As New frmConflict
        For Each sField As String In cyvoniaValues.AllKeys
            If localValues(sField) <> cyvoniaValues(sField) Then
                dlg.dgvConflicts.Rows.Add(localValues(sField), sField, cyvoniaValues(sField))
            End If
        Next
        Select Case dlg.ShowDialog()
            Case DialogResult.Yes
                Return "Cyvonia"
            Case DialogResult.No
                Return "Local"
            Case Else
                Return "Nothing"
        End Select
    End Function
    ''' <summary>
    ''' The service's values of a downloaded contact: every field choice that it carries, and its
    ''' categories.
    ''' </summary>
    Private Function ServiceValues(ByVal oRow As DataRow, ByVal categories As String) As NameValueCollection
        ' Takes only field choices that exist as columns in the downloaded row. Categories is
        ' always set last, overriding any field of that name.
        Dim values As New NameValueCollection
        For Each sField As String In _olBO.FieldChoices
            If oRow.Table.Columns.Contains(sField) Then values(sField) = oRow(sField).ToString
        Next
        values("Categories") = categories
        Return values
    End Function
    ''' <summary>
    ''' Joins the categories of one contact, found by the given column, as Outlook keeps them.
    ''' </summary>
    Private Function ContactCategories(ByVal categoryTbl As DataTable, ByVal keyColumn As String, ByVal key As String) As String
        ' The function name serves as the accumulator. Matching rows "Friends" and "Work" give
        ' "Friends, Work"; no match gives "".
        ContactCategories = ""
        For Each cRow As DataRow In categoryTbl.Rows
            If cRow(keyColumn).ToString = key Then
                If ContactCategories <> "" Then ContactCategories &= ", "
                ContactCategories &= cRow("category").ToString
            End If
        Next
    End Function

#End Region

#End Region

#Region "Handle Dataset"
    ''' <summary>
    ''' Returns a DataSet with one empty ConsumedResults table. On failure it returns Nothing, and
    ''' ReceiveResultsDataset checks for that before looping.
    ''' </summary>
    Private Function InitializeConsumedResultsDataset() As DataSet
        Try
            InitializeConsumedResultsDataset = New DataSet
            Dim xConsumedTbl As New DataTable
            xConsumedTbl.TableName = "ConsumedResults"

            'Create my id ordinal column
            Dim cCol As New DataColumn("record_ordinal", Type.GetType("System.Int32"))
            ' With the default seed and step, record_ordinal numbers rows 0, 1, 2 and so on in
            ' insertion order.
            cCol.AutoIncrement = True
            xConsumedTbl.Columns.Add(cCol)

            ' Add the columns that I need
            cCol = xConsumedTbl.Columns.Add("id", Type.GetType("System.Int32"))
            cCol = xConsumedTbl.Columns.Add("process_error", Type.GetType("System.String"))

            ' Put the results table into the dataset
            InitializeConsumedResultsDataset.Tables.Add(xConsumedTbl)

        Catch eh As Exception
            ErrorMessage = "InitializeConsumedResultsDataset: " & eh.Message
            InitializeConsumedResultsDataset = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Same pattern as InitializeConsumedResultsDataset, keyed by email address and Outlook entry
    ''' ID. ReceiveNewAndChangedContacts checks the Nothing return.
    ''' </summary>
    Private Function InitializeConsumedContactsDataset() As DataSet
        Try
            InitializeConsumedContactsDataset = New DataSet
            Dim xConsumedTbl As New DataTable
            xConsumedTbl.TableName = "ConsumedContacts"

            'Create my id ordinal column
            Dim cCol As New DataColumn("record_ordinal", Type.GetType("System.Int32"))
            cCol.AutoIncrement = True
            xConsumedTbl.Columns.Add(cCol)

            ' Add the columns that I need
            cCol = xConsumedTbl.Columns.Add("email_address", Type.GetType("System.String"))
            cCol = xConsumedTbl.Columns.Add("entry_id", Type.GetType("System.String"))

            ' Put the contacts table into the dataset
            InitializeConsumedContactsDataset.Tables.Add(xConsumedTbl)

        Catch eh As Exception
            ErrorMessage = "InitializeConsumedContactsDataset: " & eh.Message
            InitializeConsumedContactsDataset = Nothing
        End Try

    End Function

#End Region

#Region "View ToolStripMenuItems"
    Private Sub SettingsToolStripMenuItem_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    ) Handles SettingsToolStripMenuItem.Click

        ' The dialog is modal. Settings are read afresh on each sync click, so changes apply to
        ' the next run.
        Dim dlg As New frmSettings
        dlg.ShowDialog()
    End Sub

#End Region

#Region "File ToolStripMenuItems"

    Private Sub ExitToolStripMenuItem_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    ) Handles ExitToolStripMenuItem.Click
        ' Application.Exit closes every form of the application.
        Application.Exit()

    End Sub
#End Region

#Region "Help ToolStripMenuItems"
    Private Sub AboutTalriNexToolStripMenuItem_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    ) Handles AboutTalriNexToolStripMenuItem.Click

        Dim dlg As New frmAbout
        dlg.ShowDialog()

    End Sub
#End Region

#Region "Control Buttons"
    Private Sub btnSettings_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    ) Handles btnSettings.Click

        ' Opens the same modal settings dialog as the View menu item.
        Dim dlg As New frmSettings
        dlg.ShowDialog()

    End Sub
    Private Sub btnStop_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs _
    ) Handles btnStop.Click

        ' The flag takes effect at the next check between stages. The worker is told to stop only
        ' if it reports itself active.
        _stop_process = True
        If _olBO.Active Then _olBO.StopProcessing()

    End Sub

#End Region

#Region "Help ToolStripMenuItems"
    Private Sub TalriNexHomeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TalriNexHomeToolStripMenuItem.Click
        ' The three Help items below each open a fixed page in a new browser window.
        BrowserExec.LaunchNewBrowser("http://www.syncvendor.example/Info/TalriNex")
    End Sub
    Private Sub TalriNexFAQToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TalriNexFAQToolStripMenuItem.Click
        BrowserExec.LaunchNewBrowser("http://wiki.syncvendor.example/index.php/TalriNex_FAQ")
    End Sub
    Private Sub CyvoniaHomeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CyvoniaHomeToolStripMenuItem.Click
        BrowserExec.LaunchNewBrowser("http://www.syncvendor.example/default.aspx")
    End Sub

#End Region

#Region "Status Popup Text"
    Private Sub rtbStatus_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rtbStatus.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' sender is late-bound here. MousePosition gives screen coordinates, which is what
            ' ContextMenuStrip.Show(x, y) expects.
            cmsStatusPopup.Show(sender.mouseposition.x, sender.mouseposition.y)
        End If
    End Sub
    Private Sub CopyStatusToClipboardToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyStatusToClipboardToolStripMenuItem1.Click
        CopyStatusToClipboard()
    End Sub
    ''' <summary>
    ''' Copies every status line, newest first as displayed, each ending in CRLF, including the
    ''' last.
    ''' </summary>
    Private Sub CopyStatusToClipboard()
        Dim sStatus As String
        Dim sTmp As String = ""

        'Copy everything in the status report to the clipboard
        For Each sStatus In rtbStatus.Lines
            sTmp = sTmp & sStatus & vbCrLf
        Next
        Clipboard.SetDataObject(sTmp)
    End Sub
    Private Sub CopyStatusToClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyStatusToClipboardToolStripMenuItem.Click
        ' Both copy menu items share CopyStatusToClipboard.
        CopyStatusToClipboard()

    End Sub
#End Region

End Class

' Reads contacts from an Outlook MAPI session into a caller's DataTable and an e-mail-to-entry-ID
' map, optionally writing one tab-separated list file per category, and also creates, updates and
' loads single contacts and logs journal items against them. The constructor logs on and Close
' logs off; the load runs LoadNewAndChangedContacts, then TraverseFolders recursively, then
' FillContactRow per contact, with category files held open in a shared dictionary until the
' load's Finally closes them. Callers learn progress through parameterless events and then read
' the matching property, and the status and warning properties clear themselves when read. Setting
' ErrorMessage anywhere also raises the stop flag, so an error from any helper ends a running load
' at the next item.
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports System.IO
Imports Cyvonia.Core.Common

Public Class OutlookBO

    ''' <summary>
    ''' Events carry no data; a handler reads the matching property, which for status and warning
    ''' text gives the value only once.
    ''' </summary>
    Event StatusEvent()
    Event WarningEvent()
    Event ErrorEvent()
    Event FoundContactsWaiting()
    Event ProcessedContactsWaiting()
    Event Stopped()

    ''' <summary>
    ''' Holds the item count of the contact folder most recently announced, not a running total
    ''' across folders.
    ''' </summary>
    Private _found_contacts As Integer
    Private _processed_contacts As Integer
    Private _error_message As String
    Private _warning_message As String = ""
    Private _status_message As String = ""
    Private _oApp As Outlook.Application
    Private _oNS As Outlook.NameSpace
    ''' <summary>
    ''' Keys are cleaned category names and values are open StreamWriters; it is filled during a
    ''' load and emptied in that load's Finally block.
    ''' </summary>
    Private _list_file_streams As Collections.Specialized.ListDictionary
    ''' <summary>
    ''' Set by StopProcessing or by any ErrorMessage assignment, checked before each item in
    ''' TraverseFolders, and reset at the start of every load.
    ''' </summary>
    Private _stop_proc As Boolean = False
    Private _active As Boolean = False
    ''' <summary>
    ''' Every file in this folder is deleted at the start of each load, whether or not text files
    ''' are requested.
    ''' </summary>
    Const TEXT_FILE_FOLDER As String = "c:\sync_lists"

    Public ReadOnly Property Active() As Boolean
        Get
            Return _active
        End Get
    End Property

    Public Property FoundContacts() As Integer
        Get
            Return _found_contacts
        End Get
        Set(ByVal value As Integer)
            _found_contacts = value
            ' The value is stored before the event is raised, so a handler that reads
            ' FoundContacts sees the new count.
            RaiseEvent FoundContactsWaiting()
        End Set
    End Property

    Public Property ProcessedContacts() As Integer
        Get
            Return _processed_contacts
        End Get
        Set(ByVal value As Integer)
            _processed_contacts = value
            RaiseEvent ProcessedContactsWaiting()
        End Set
    End Property

    Public Property StatusMessage() As String
        Get
            ' Read-once: the getter clears the stored text, so a second read without a new set
            ' returns "".
            Dim s As String = _status_message
            _status_message = ""
            Return s
        End Get
        Set(ByVal value As String)
            _status_message = value
            RaiseEvent StatusEvent()
        End Set
    End Property

    Public Property WarningMessage() As Object
        Get
            Dim s As String = _warning_message
            _warning_message = ""
            Return s
        End Get

        Set(ByVal value As Object)
            _warning_message = value
            RaiseEvent WarningEvent()
        End Set
    End Property

    Public Property ErrorMessage() As String
        Get
            ' Unlike status and warning text, the error text is not cleared when read.
            ErrorMessage = _error_message
        End Get
        Set(ByVal value As String)
            _error_message = value
            ' Any error, even one from a lookup helper, stops the traversal in progress.
            _stop_proc = True
            RaiseEvent ErrorEvent()
        End Set
    End Property

    Public Sub StopProcessing()
        ' A stop request is ignored when no load is running, and a new load resets the flag
        ' anyway.
        If _active Then _stop_proc = True
    End Sub

    Public Sub New()
        MyBase.New()
        ' No handler can be attached before New returns, so a logon failure here is seen only by
        ' reading ErrorMessage afterwards.
        Initialize()
    End Sub
    Private Function Initialize() As Boolean
        Try
            _stop_proc = False
            _oApp = New Outlook.Application
            _oNS = _oApp.GetNamespace("mapi")
            ' All Logon arguments are omitted, leaving profile choice and dialogs to Outlook's
            ' defaults.
            Call _oNS.Logon(, , , )
            ' Created once per instance and reused by every load, since each load clears it rather
            ' than replacing it.
            _list_file_streams = New Collections.Specialized.ListDictionary
            Initialize = True
        Catch ex As Exception
            ErrorMessage = "Initialize: " & ex.Message
            Initialize = False
        End Try
    End Function

    Public Function Close() As Boolean
        Try
            _oNS.Logoff()
            _oApp = Nothing
            Close = True
        Catch ex As Exception
            ErrorMessage = "Close: " & ex.Message
            Close = False
        End Try
    End Function

    Public Function FieldChoices() As Collections.Specialized.StringCollection
        ' Each name must be an Outlook contact ItemProperties name, because LoadContact looks each
        ' one up by name; a new collection is built on every call.
        Dim field_choices As New Collections.Specialized.StringCollection
        field_choices.Add("Email1Address")
        field_choices.Add("Title")
        field_choices.Add("FirstName")
        field_choices.Add("MiddleName")
        field_choices.Add("LastName")
        field_choices.Add("Suffix")
        field_choices.Add("FullName")
        field_choices.Add("NickName")
        field_choices.Add("CompanyName")
        field_choices.Add("JobTitle")
        field_choices.Add("BusinessAddressStreet")
        field_choices.Add("BusinessAddressPostOfficeBox")
        field_choices.Add("BusinessAddressCity")
        field_choices.Add("BusinessAddressState")
        field_choices.Add("BusinessAddressPostalCode")
        field_choices.Add("BusinessAddressCountry")
        field_choices.Add("BusinessTelephoneNumber")
        field_choices.Add("BusinessFaxNumber")
        field_choices.Add("Account")
        field_choices.Add("CustomerID")
        field_choices.Add("WebPage")
        field_choices.Add("User1")
        field_choices.Add("User2")
        field_choices.Add("User3")
        field_choices.Add("User4")
        Return field_choices
    End Function

    ''' <summary>
    ''' contactTbl must already have columns Categories, EntryID, Source, FolderName,
    ''' LastModificationTime and one per chosen field, because FillContactRow writes them by name.
    ''' Returns False on no folders, a stop, or an error.
    ''' </summary>
    Public Function LoadNewAndChangedContacts(ByVal selectedFolders As Collections.Specialized.StringCollection, _
            ByVal lastSyncTime As Date, _
            ByVal chosenFields As Collections.Specialized.StringCollection, _
            ByVal createTextFiles As Boolean, _
            ByVal ignoreDates As Boolean, _
            ByRef contactTbl As DataTable, _
            ByRef emailEntryDict As Collections.Specialized.StringDictionary) As Boolean
        Dim topFolder As Outlook.MAPIFolder
        Dim proc_start As Date = Now()

        Try
            _active = True
            ' A stop or error of an earlier load on this instance does not end this one.
            _stop_proc = False
            ' This check returns before the list folder is emptied, so earlier list files survive
            ' a call with no folders.
            If selectedFolders Is Nothing OrElse selectedFolders.Count = 0 Then
                ErrorMessage = "No folders selected,  Please go to the 'Settings' dialog to select folders to sync."
                Return False
            End If
            If Not Directory.Exists(TEXT_FILE_FOLDER) Then
                Directory.CreateDirectory(TEXT_FILE_FOLDER)
            End If
            Dim di As New DirectoryInfo(TEXT_FILE_FOLDER)
            Dim aryFi As FileInfo() = di.GetFiles()
            Dim fi As FileInfo
            ' List files are opened in append mode, so emptying the folder here keeps each load's
            ' files from growing onto the last load's.
            For Each fi In aryFi
                fi.Delete()
            Next fi
            For Each f As String In selectedFolders
                ' Entries are folder entry IDs such as GetTopFolders returns as keys. An unknown
                ' ID sets ErrorMessage, which raises the stop flag, so the next traversal ends at
                ' its first item with "Process stopped".
                topFolder = FindFolderByID(f)
                If Not topFolder Is Nothing Then
                    ' Only direct children of the top folder whose default type is contact start a
                    ' traversal; TraverseFolders then descends into all their subfolders
                    ' regardless of type.
                    For Each subfolder As Outlook.Folder In topFolder.Folders
                        If subfolder.DefaultItemType = Outlook.OlItemType.olContactItem Then
                            StatusMessage = "Found " & subfolder.Items.Count & " Contacts in '//" & topFolder.Name & "/" & subfolder.Name & "'"
                            ' Reports this subfolder's own item count, replacing the previous
                            ' value.
                            FoundContacts = subfolder.Items.Count
                            If Not TraverseFolders(lastSyncTime, subfolder, chosenFields, createTextFiles, ignoreDates, contactTbl, emailEntryDict) Then
                                Return False
                            End If
                        End If
                    Next
                End If
            Next
            Return True
        Catch ex As Exception
            ErrorMessage = "LoadContactsFromOutlook: " & ex.Message
            Return False
        Finally
            ' Runs on every exit path, including early Returns, so open category files are flushed
            ' and closed before the next load reopens them.
            For Each sw As StreamWriter In _list_file_streams.Values
                sw.Close()
            Next
            _list_file_streams.Clear()
            _active = False
        End Try

    End Function

    ''' <summary>
    ''' Fills folderDict with entry ID to display text for each top folder. The count sums only the
    ''' direct child contact folders, so a store with Contacts holding 120 and one other contact
    ''' folder holding 30 shows "Name (appx. 150 contacts)". Existing keys are overwritten.
    ''' </summary>
    Public Function GetTopFolders(ByRef folderDict As Collections.Specialized.ListDictionary) As Boolean
        Dim contact_count As Integer
        Try
            For Each fldr As Outlook.MAPIFolder In _oNS.Folders
                contact_count = 0
                For Each subfolder As Outlook.MAPIFolder In fldr.Folders
                    If subfolder.DefaultItemType = Outlook.OlItemType.olContactItem Then
                        contact_count += subfolder.Items.Count
                    End If
                Next
                folderDict(fldr.EntryID) = fldr.Name & " (appx. " & contact_count & " contacts)"
            Next
            Return True
        Catch ex As Exception
            ErrorMessage = "LoadContactsFromOutlook: " & ex.Message
            Return False
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Handles this folder's items and then recurses depth-first into its subfolders; the first
    ''' False from any level is passed straight up and ends the whole load.
    ''' </summary>
    Private Function TraverseFolders(ByVal lastSyncTime As Date, _
            ByVal fldr As Outlook.MAPIFolder, ByVal chosenFields As Collections.Specialized.StringCollection, _
            ByVal createTextFiles As Boolean, ByVal ignoreDates As Boolean, _
            ByRef contactTbl As DataTable, ByRef emailEntryDict As Collections.Specialized.StringDictionary) As Boolean
        Dim item As Object
        Dim it As Outlook.Items = fldr.Items
        Dim ct As Outlook.ContactItem
        Console.WriteLine("Folder: " & fldr.Name & " " & fldr.FolderPath)
        Dim secs As Long
        Try
            For Each item In it
                ' Checked before every item, so a stop takes effect between items; the ErrorEvent
                ' from this assignment is raised before Stopped.
                If _stop_proc Then
                    ErrorMessage = "Process stopped"
                    RaiseEvent Stopped()
                    Return False
                End If
                ' Pumps the UI message queue so that a stop button calling StopProcessing can run
                ' during a long loop.
                Application.DoEvents()
                ' TypeName of the COM item gives its interface name, so items of other types such
                ' as distribution lists are skipped.
                If TypeName(item) = "ContactItem" Then
                    ct = item
                    If ignoreDates Then
                        secs = 1
                    Else
                        ' Positive only when the contact changed strictly after the last sync:
                        ' last sync 10:00:00 and change 10:00:05 gives 5 and is loaded, a change
                        ' at exactly 10:00:00 gives 0 and is skipped.
                        secs = DateDiff(DateInterval.Second, lastSyncTime, ct.LastModificationTime)
                    End If
                    If secs > 0 Then
                        ' A False result is ignored, so one unreadable contact does not stop the
                        ' load.
                        If Not FillContactRow(ct, fldr.Name, chosenFields, createTextFiles, contactTbl, emailEntryDict) Then
                            'nop - warning will have been displayed
                        End If

                    End If
                ElseIf TypeName(item) = "JournalItem" Then
                    'nop for now
                End If
                ' Assigns 1 on every item rather than counting, so the value stays 1 and what
                ' listeners get is one ProcessedContactsWaiting event per item, skipped or not.
                ProcessedContacts = 1
            Next
            For Each f As Outlook.MAPIFolder In fldr.Folders
                If Not TraverseFolders(lastSyncTime, f, chosenFields, createTextFiles, ignoreDates, contactTbl, emailEntryDict) Then
                    Return False
                End If
            Next
            Return True
        Catch ex As Exception
            ' Set without a method prefix; like every error, it raises the stop flag.
            ErrorMessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Searches direct children only and returns the first exact name match. Failures return
    ''' Nothing without setting ErrorMessage, so they do not stop a load.
    ''' </summary>
    Private Function FindFolder(ByVal parentFolder As Outlook.Folder, ByVal name As String) As Outlook.Folder
        Try
            For Each fldr As Outlook.Folder In parentFolder.Folders
                If fldr.Name = name Then
                    Return fldr
                End If
            Next
            Return Nothing
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Function FindFolderByID(ByVal entryID As String) As Outlook.Folder
        Try
            FindFolderByID = _oNS.GetFolderFromID(entryID)
        Catch ex As Exception
            ErrorMessage = "FindFolderByID: " & ex.Message
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Finds or creates the per-job folder under the default Contacts folder: job "1042" with
    ''' subject "Spring" gives "Cyvonia 1042 (Spring)". Later calls with the same pair reuse it, and
    ''' a changed subject yields a different folder.
    ''' </summary>
    Private Function GetJobFolder(ByVal jobNumber As String, ByVal jobSubject As String) As Outlook.Folder
        Dim searchFolder As Outlook.Folder
        Dim folderName As String
        Dim jobFolder As Outlook.Folder
        Try
            searchFolder = _oNS.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderContacts)
            folderName = "Cyvonia " _
                    & jobNumber _
                    & " (" _
                    & jobSubject _
                    & ")"
            jobFolder = FindFolder(searchFolder, folderName)
            If jobFolder Is Nothing Then
                ' The new folder is created as a journal folder so that it can hold the journal
                ' items added by CreateEmailJournalItem.
                jobFolder = searchFolder.Folders.Add(folderName, Outlook.OlDefaultFolders.olFolderJournal)
            End If
            Return jobFolder
        Catch ex As Exception
            ErrorMessage = "GetJobFolder: " & ex.Message
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Adds a zero-length journal entry linked to the contact in the job's folder. It returns False
    ''' without further text when the contact or folder is missing, since those helpers already set
    ''' ErrorMessage.
    ''' </summary>
    Public Function CreateEmailJournalItem(ByVal entryID As String _
            , ByVal jobNumber As String _
            , ByVal rosterOrdinal As String _
            , ByVal historyID As String _
            , ByVal jobSubject As String _
            , ByVal journalSubject As String _
            , ByVal body As String _
            , ByVal eventTime As DateTime) As Boolean
        Dim oContact As Outlook.ContactItem
        Dim jobFolder As Outlook.Folder
        Dim jItem As Outlook.JournalItem
        Dim iprp As Outlook.ItemProperty
        Try
            oContact = FindContact(entryID)
            If oContact Is Nothing Then
                Return False
            End If
            jobFolder = GetJobFolder(jobNumber, jobSubject)
            If jobFolder Is Nothing Then
                Return False
            End If
            jItem = jobFolder.Items.Add(Outlook.OlItemType.olJournalItem)
            jItem.Type = "E-mail Message"
            jItem.Companies = "Cyvonia"
            jItem.Links.Add(oContact)
            jItem.Subject = journalSubject
            jItem.Body = body
            jItem.Start = eventTime
            jItem.End = eventTime
            ' Each call adds a user-defined text property to this item, and these three carry the
            ' job, roster and history identifiers.
            iprp = jItem.ItemProperties.Add("Job Number", Outlook.OlUserPropertyType.olText)
            iprp.Value = jobNumber
            iprp = jItem.ItemProperties.Add("Roster Ordinal", Outlook.OlUserPropertyType.olText)
            iprp.Value = rosterOrdinal
            iprp = jItem.ItemProperties.Add("History ID", Outlook.OlUserPropertyType.olText)
            iprp.Value = historyID
            ' Nothing above is stored in Outlook until this Save.
            jItem.Save()
            CreateEmailJournalItem = True
        Catch ex As Exception
            ErrorMessage = "CreateEmailJournalItem: " & ex.Message
            CreateEmailJournalItem = False
        End Try
    End Function

    ''' <summary>
    ''' Creates a contact in the default Contacts folder with the given field values (Categories
    ''' among them) and returns its new entry ID, or "" when it fails.
    ''' </summary>
    Public Function CreateContact(ByVal values As Collections.Specialized.NameValueCollection) As String
        Dim oContact As Outlook.ContactItem
        Try
            ' The item is created in memory; SetContactValues saves it, and only after that save
            ' does it have the EntryID returned below.
            oContact = _oNS.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderContacts).Items.Add(Outlook.OlItemType.olContactItem)
            SetContactValues(oContact, values)
            CreateContact = oContact.EntryID
        Catch ex As Exception
            ErrorMessage = "CreateContact: " & ex.Message
            CreateContact = ""
        End Try
    End Function

    ''' <summary>
    ''' Writes the given field values into the contact and saves it, which also marks it changed.
    ''' </summary>
    Public Function UpdateContact(ByVal entryID As String, ByVal values As Collections.Specialized.NameValueCollection) As Boolean
        Dim oContact As Outlook.ContactItem
        Try
            ' Only the keys present in values are overwritten; other fields keep their stored
            ' values.
            oContact = FindContact(entryID)
            If oContact Is Nothing Then
                Return False
            End If
            SetContactValues(oContact, values)
            UpdateContact = True
        Catch ex As Exception
            ErrorMessage = "UpdateContact: " & ex.Message
            UpdateContact = False
        End Try
    End Function

    ''' <summary>
    ''' Reads the contact's field choices and Categories into values, and its last change time.
    ''' </summary>
    Public Function LoadContact(ByVal entryID As String, ByRef values As Collections.Specialized.NameValueCollection, ByRef lastModificationTime As Date) As Boolean
        Dim oContact As Outlook.ContactItem
        Dim val As Object
        Try
            ' The caller must pass in an existing collection, because values is written to and
            ' never created here. Keys that are already present are replaced.
            oContact = FindContact(entryID)
            If oContact Is Nothing Then
                Return False
            End If
            For Each fld_nm As String In FieldChoices()
                val = oContact.ItemProperties.Item(fld_nm).Value
                ' A property with no value is stored as "" so every field choice ends up with a
                ' key.
                values(fld_nm) = IIf(val Is Nothing, "", val)
            Next
            ' Appending "" turns a missing Categories value into "".
            values("Categories") = oContact.Categories & ""
            lastModificationTime = oContact.LastModificationTime
            LoadContact = True
        Catch ex As Exception
            ErrorMessage = "LoadContact: " & ex.Message
            LoadContact = False
        End Try
    End Function

    ''' <summary>
    ''' Each key must be a property name the contact knows, since the lookup is by name; an unknown
    ''' name throws to the caller's Catch before Save, so none of the values are saved.
    ''' </summary>
    Private Sub SetContactValues(ByVal oContact As Outlook.ContactItem, ByVal values As Collections.Specialized.NameValueCollection)
        For Each fld_nm As String In values.AllKeys
            oContact.ItemProperties.Item(fld_nm).Value = values(fld_nm)
        Next
        oContact.Save()
    End Sub

    Private Function FindContact(ByVal entryID As String) As Outlook.ContactItem
        Try
            ' The item is assigned to a ContactItem, so an ID that points to any other kind of
            ' item fails the cast and is reported through the Catch like an unknown ID.
            FindContact = _oNS.GetItemFromID(entryID)
        Catch ex As Exception
            ErrorMessage = "FindContact: " & ex.Message
            Return Nothing
        End Try
    End Function

    Private Function EventExists(ByVal oCntct As Outlook.ContactItem _
            , ByVal jobNumber As String _
            , ByVal rosterOrdinal As String _
            , ByVal historyID As String) As Boolean
        Try
            Return False
        Catch ex As Exception
            ErrorMessage = "EventExists: " & ex.Message
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Contacts with no Email1Address return True and produce no row or list line. A duplicate
    ''' e-mail still gets a row and list lines; only the dictionary keeps the first contact's ID.
    ''' </summary>
    Private Function FillContactRow(ByVal oCt As Outlook.ContactItem, ByVal folderName As String, ByVal chosenFields As Collections.Specialized.StringCollection, ByVal createTextFiles As Boolean, _
                                    ByRef contactTbl As DataTable, ByRef emailEntryDict As Collections.Specialized.StringDictionary) As Boolean
        Dim strCat As String = ""
        Dim thisCat As String
        Dim dest_file_name As String
        Dim i As Integer
        Dim fld_nm As String
        Dim val As String
        ' The marker is appended to warning text to show how far the method got; it is set to "2"
        ' before any work starts.
        Dim strWarning As String = "1"
        Dim dataRow As DataRow
        Dim sw As IO.StreamWriter
        Dim strEmail As String

        Try
            strCat = ""
            strWarning = "2"
            If Not oCt.Email1Address Is Nothing Then
                dataRow = contactTbl.NewRow

                If oCt.Categories Is Nothing Then
                    ' The "Uncategorized" label also flows into the list files, as
                    ' uncategorized.txt.
                    strCat = "Uncategorized"
                Else
                    strCat = oCt.Categories & ""
                End If
                dataRow.Item("Categories") = strCat
                dataRow.Item("EntryID") = oCt.EntryID
                dataRow.Item("Source") = "Outlook"
                dataRow.Item("FolderName") = folderName
                dataRow.Item("LastModificationTime") = oCt.LastModificationTime
                For i = 0 To oCt.ItemProperties.Count - 1
                    fld_nm = oCt.ItemProperties.Item(i).Name.ToString
                    val = ""
                    ' Only chosen fields are copied; one whose value can't be read or converted is
                    ' written as "".
                    If chosenFields.Contains(fld_nm) Then
                        Try
                            val = oCt.ItemProperties.Item(i).Value.ToString
                        Catch ex As Exception
                            Console.WriteLine("Error getting contents of field " & fld_nm)
                        End Try
                        dataRow.Item(fld_nm) = val
                    End If
                Next
                contactTbl.Rows.Add(dataRow)
                ' The dictionary key is the address after Util.CleanEMail, so two raw addresses
                ' that give the same cleaned string count as duplicates.
                strEmail = Util.CleanEMail(oCt.Email1Address.ToString)
                If emailEntryDict.ContainsKey(strEmail) Then
                    WarningMessage = "Multiple contacts contain the email address " & strEmail
                Else
                    emailEntryDict(strEmail) = oCt.EntryID.ToString
                End If

                'Writing a text file for each category
                If createTextFiles Then
                    If Not strCat = "" Then
                        ' "Clients, VIP" splits into "clients" and "vip" after FixCat. Raw names
                        ' that clean to the same text, such as "VIP!" and "vip", share one stream
                        ' and file.
                        For Each thisCat In strCat.Split(",")
                            thisCat = FixCat(thisCat)
                            If Not _list_file_streams.Contains(thisCat) Then
                                dest_file_name = Path.Combine(TEXT_FILE_FOLDER, thisCat & ".txt")
                                ' The header is written only when a category's stream is first
                                ' opened within a load; later contacts just add lines.
                                _list_file_streams(thisCat) = New StreamWriter(dest_file_name, True)
                                _list_file_streams(thisCat).WriteLine("email_address" & vbTab & "first_name" & vbTab & "last_name" & vbTab & "unique_id")
                            End If
                            sw = _list_file_streams(thisCat)
                            sw.WriteLine(oCt.Email1Address & vbTab & oCt.FirstName & vbTab & oCt.LastName & vbTab & oCt.EntryID)
                        Next
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            ' This error code is taken to mean Outlook refused data access: ErrorMessage stops the
            ' load and the function ends without a Return, giving False. Other errors only warn,
            ' so the load continues.
            If ex.Message.Contains("0x80004005") Then
                ErrorMessage = "You must allow access to outlook data for TalriNex to succeed.  The dialog box may appear more than once."
            Else
                WarningMessage = ex.Message & " " & strWarning
                Return False
            End If
        End Try
    End Function

    ''' <summary>
    ''' Trims, lowercases and keeps only a-z, 0-9, space and underscore: " Key Clients! " becomes
    ''' "key clients". Other letters, including accented ones, are dropped. The result is both the
    ''' stream key and the file name.
    ''' </summary>
    Private Function FixCat(ByVal s As String) As String
        Dim c As Char
        Dim cleaned As String
        Try
            s = s.Trim.ToLower
            cleaned = ""
            For i As Integer = 0 To s.Length - 1
                c = s.Substring(i, 1)
                If (c >= "a" And c <= "z") Or (c >= "0" And c <= "9") Or c = " " Or c = "_" Then
                    cleaned &= c
                End If
            Next
            Return cleaned
        Catch ex As Exception
            Return s
        End Try
    End Function

End Class

' Stand-in for the Cyvonia Outlander web service: its four operations and its data. Everything is
' kept in one XML file (DataSet.WriteXml, no schema, every value text) that survives a restart and
' that a user can read and seed. Each row names its account in service_key. Tables:
'   Contacts       people-mode contacts: the uploaded columns, plus service_modified (when the
'                  contact was changed on the service's side; a user seeds it, with the new
'                  values, and a row without EntryID is a contact new on the service) and
'                  downloaded (the service_modified that TalriNex has taken)
'   ListContacts   lists-mode contacts, one row per sync list (list_name) and contact
'   Delivery, Open, Click, Unsubscribe
'                  job results: id (unique across the four), entry_id, job_number, roster_ordinal,
'                  subject, view_doc_url, status, status_description, click_details, event_time,
'                  consumed ("true" once TalriNex has journaled it) and the process_error it sent
Imports System.Data
Imports System.IO
Imports System.Xml

Public Class Service
    Private Shared ReadOnly ResultTables As String() = {"Delivery", "Open", "Click", "Unsubscribe"}
    Private Shared ReadOnly ResultColumns As String() = {"id", "entry_id", "job_number", "roster_ordinal", "subject", "view_doc_url", "status", "status_description", "click_details", "event_time"}
    ''' <summary>Columns of the service's own, never sent back as contact fields.</summary>
    Private Shared ReadOnly ServiceColumns As String() = {"service_key", "service_modified", "downloaded", "list_name", "Categories", "Source", "FolderName", "LastModificationTime"}

    Private _file As String
    Private _data As New DataSet("Outlander")

    Public Sub New(ByVal dataFile As String)
        _file = dataFile
        If File.Exists(_file) Then _data.ReadXml(_file)
        Table("Contacts", "service_key", "EntryID", "Email1Address", "Categories", "LastModificationTime", "service_modified", "downloaded")
        Table("ListContacts", "service_key", "list_name")
        For Each name As String In ResultTables
            Table(name, ResultColumns)
            Table(name, "service_key", "consumed", "process_error")
        Next
    End Sub

    ''' <summary>The table of that name, made first if need be, with at least these text columns.</summary>
    Private Function Table(ByVal name As String, ByVal ParamArray columns As String()) As DataTable
        If Not _data.Tables.Contains(name) Then _data.Tables.Add(name)
        For Each c As String In columns
            If Not _data.Tables(name).Columns.Contains(c) Then _data.Tables(name).Columns.Add(c)
        Next
        Return _data.Tables(name)
    End Function

    Private Sub Save()
        _data.AcceptChanges()
        _data.WriteXml(_file)
    End Sub

    Private Shared Function Text(ByVal value As Object) As String
        If TypeOf value Is Date Then Return XmlConvert.ToString(CDate(value), XmlDateTimeSerializationMode.RoundtripKind)
        Return If(value Is DBNull.Value, "", value.ToString)
    End Function

    Private Shared Function Time(ByVal value As Object) As Date
        Return XmlConvert.ToDateTime(value.ToString, XmlDateTimeSerializationMode.Local)
    End Function

    Private Function Rows(ByVal table As String, ByVal serviceKey As String) As DataRow()
        Return _data.Tables(table).Select("service_key = '" & serviceKey.Replace("'", "''") & "'")
    End Function

    ''' <summary>Copies every column of the uploaded row into the stored one, adding columns it lacks.</summary>
    Private Sub CopyContact(ByVal from As DataRow, ByVal into As DataRow)
        For Each c As DataColumn In from.Table.Columns
            If Not into.Table.Columns.Contains(c.ColumnName) Then into.Table.Columns.Add(c.ColumnName)
            into(c.ColumnName) = Text(from(c))
        Next
    End Sub

    Public Function RemoveAllSyncLists(ByVal serviceKey As String) As String
        If serviceKey.Trim = "" Then Return "No service key was given."
        For Each r As DataRow In Rows("ListContacts", serviceKey)
            r.Delete()
        Next
        Save()
        Return ""
    End Function

    ''' <summary>
    ''' Lists mode puts each contact in one sync list per category. People mode inserts a contact
    ''' with a new EntryID and updates a known one whose LastModificationTime is later; a contact
    ''' whose change on the service's side TalriNex has not yet downloaded keeps the service's
    ''' values, and is counted with the rest as neither.
    ''' </summary>
    Public Function UploadContacts(ByVal serviceKey As String, ByVal createSeperateLists As Boolean, ByVal ds As DataSet, _
            ByRef numberProcessed As Integer, ByRef inserted As Integer, ByRef updated As Integer) As String
        If serviceKey.Trim = "" Then Return "No service key was given."
        Dim lists As DataTable = _data.Tables("ListContacts")
        Dim contacts As DataTable = _data.Tables("Contacts")
        For Each row As DataRow In ds.Tables("Contacts").Rows
            numberProcessed += 1
            If createSeperateLists Then
                For Each category As String In Text(row("Categories")).Split(","c)
                    If category.Trim = "" Then Continue For
                    Dim member As DataRow = lists.NewRow
                    CopyContact(row, member)
                    member("service_key") = serviceKey
                    member("list_name") = category.Trim
                    lists.Rows.Add(member)
                Next
                inserted += 1
            Else
                Dim known As DataRow = Nothing
                For Each r As DataRow In Rows("Contacts", serviceKey)
                    If Text(r("EntryID")) = Text(row("EntryID")) Then known = r
                Next
                If known Is Nothing Then
                    known = contacts.NewRow
                    CopyContact(row, known)
                    known("service_key") = serviceKey
                    contacts.Rows.Add(known)
                    inserted += 1
                ElseIf Pending(known) Then
                    ' The service's change wins until TalriNex has downloaded it.
                ElseIf Text(known("LastModificationTime")) = "" OrElse CDate(row("LastModificationTime")) > Time(known("LastModificationTime")) Then
                    CopyContact(row, known)
                    updated += 1
                End If
            End If
        Next
        Save()
        Return ""
    End Function

    ''' <summary>
    ''' Marks consumed the results whose ids come back in ConsumedResults, then hands back up to
    ''' maxTransferAmount of those left, in all four tables, or Nothing when none is left.
    ''' </summary>
    Public Function GetJobResults(ByVal serviceKey As String, ByVal maxTransferAmount As Integer, ByRef consumedDS As DataSet, _
            ByRef resultDS As DataSet, ByRef totalRecords As Integer) As String
        If serviceKey.Trim = "" Then Return "No service key was given."
        Dim consumedIds As New Dictionary(Of String, String)
        If consumedDS IsNot Nothing Then
            For Each r As DataRow In consumedDS.Tables("ConsumedResults").Rows
                consumedIds(Text(r("id"))) = Text(r("process_error"))
            Next
            consumedDS.Tables("ConsumedResults").Rows.Clear()
            consumedDS.AcceptChanges()
        End If

        Dim left As New List(Of DataRow)
        For Each name As String In ResultTables
            For Each r As DataRow In Rows(name, serviceKey)
                If consumedIds.ContainsKey(Text(r("id"))) Then
                    r("consumed") = "true"
                    r("process_error") = consumedIds(Text(r("id")))
                End If
                If Text(r("consumed")) <> "true" Then left.Add(r)
            Next
        Next
        Save()
        totalRecords = left.Count
        resultDS = Nothing
        If left.Count = 0 Then Return ""

        resultDS = New DataSet("Results")
        For Each name As String In ResultTables
            Dim t As DataTable = resultDS.Tables.Add(name)
            For Each c As String In ResultColumns
                t.Columns.Add(c, If(c = "id", GetType(Integer), If(c = "event_time", GetType(Date), GetType(String))))
            Next
        Next
        For Each r As DataRow In left.Take(maxTransferAmount)
            Dim copy As DataRow = resultDS.Tables(r.Table.TableName).NewRow
            For Each c As String In ResultColumns
                If c = "event_time" Then
                    copy(c) = Time(r(c))
                ElseIf Text(r(c)) <> "" Then
                    copy(c) = Text(r(c))
                End If
            Next
            resultDS.Tables(r.Table.TableName).Rows.Add(copy)
        Next
        resultDS.AcceptChanges()
        Return ""
    End Function

    ''' <summary>True while the contact's change on the service's side has not been downloaded.</summary>
    Private Function Pending(ByVal r As DataRow) As Boolean
        Return Text(r("service_modified")) <> "" AndAlso (Text(r("downloaded")) = "" OrElse Time(r("downloaded")) < Time(r("service_modified")))
    End Function

    ''' <summary>
    ''' Keeps the EntryIDs that come back in ConsumedContacts and marks those contacts taken, then
    ''' hands back up to maxTransferAmount of the contacts changed on the service's side after
    ''' lastDownloadTime and not yet taken, or Nothing when none is left.
    ''' </summary>
    Public Function DownloadNewAndChangedContacts(ByVal serviceKey As String, ByVal lastDownloadTime As Date, ByVal maxTransferAmount As Integer, _
            ByRef consumedDS As DataSet, ByRef newAndChangedDS As DataSet, ByRef totalRecords As Integer) As String
        If serviceKey.Trim = "" Then Return "No service key was given."
        Dim mine As DataRow() = Rows("Contacts", serviceKey)
        If consumedDS IsNot Nothing Then
            For Each taken As DataRow In consumedDS.Tables("ConsumedContacts").Rows
                For Each r As DataRow In mine
                    If Pending(r) AndAlso (Text(r("EntryID")) = Text(taken("entry_id")) OrElse _
                            (Text(r("EntryID")) = "" AndAlso Text(r("Email1Address")) = Text(taken("email_address")))) Then
                        r("EntryID") = Text(taken("entry_id"))
                        r("downloaded") = r("service_modified")
                        Exit For
                    End If
                Next
            Next
            consumedDS.Tables("ConsumedContacts").Rows.Clear()
            consumedDS.AcceptChanges()
        End If
        Save()

        Dim left As New List(Of DataRow)
        For Each r As DataRow In mine
            If Pending(r) AndAlso Time(r("service_modified")) > lastDownloadTime Then left.Add(r)
        Next
        totalRecords = left.Count
        newAndChangedDS = Nothing
        If left.Count = 0 Then Return ""

        newAndChangedDS = New DataSet("Contacts")
        For Each kind As String In {"New", "Changed"}
            Dim t As DataTable = newAndChangedDS.Tables.Add(kind & "Contacts")
            For Each c As DataColumn In _data.Tables("Contacts").Columns
                If Array.IndexOf(ServiceColumns, c.ColumnName) < 0 Then t.Columns.Add(c.ColumnName)
            Next
            newAndChangedDS.Tables.Add(kind & "ContactCategories").Columns.AddRange( _
                {New DataColumn("email_address"), New DataColumn("entry_id"), New DataColumn("category")})
        Next
        For Each r As DataRow In left.Take(maxTransferAmount)
            Dim kind As String = If(Text(r("EntryID")) = "", "New", "Changed")
            Dim copy As DataRow = newAndChangedDS.Tables(kind & "Contacts").NewRow
            For Each c As DataColumn In copy.Table.Columns
                copy(c) = Text(r(c.ColumnName))
            Next
            newAndChangedDS.Tables(kind & "Contacts").Rows.Add(copy)
            For Each category As String In Text(r("Categories")).Split(","c)
                If category.Trim <> "" Then newAndChangedDS.Tables(kind & "ContactCategories").Rows.Add(Text(r("Email1Address")), Text(r("EntryID")), category.Trim)
            Next
        Next
        newAndChangedDS.AcceptChanges()
        Return ""
    End Function
End Class

Imports System.IO

Public Class UploadTests
    Inherits ConfiguredTest

    <Fact>
    Public Sub PeopleModeInsertsThenSendsOnlyTheChangedContact()
        ' Cy's address is empty: Outlook gives it no value, so Cy is not sent.
        Using sync As New Sync(Sync.Contact("C1", "ann@example.com", "Ann") & Sync.Contact("C2", "bob@example.com", "Bob") & Sync.Contact("C3", "", "Cy"))
            ' Each Contact gives the last name Doe. C3 has an empty address, which leaves two
            ' contacts to send.
            Dim status As String = sync.Run()
            Assert.Contains("Found 3 Contacts in '//Personal Folders/Contacts'", status)
            Assert.Contains("Found 2 Contacts with Email Addresses", status)
            Assert.Contains("Inserted: 2, Updated: 0, Ignored: 0", status)
            Assert.Contains(": Done", status)
            Assert.Equal({"Ann", "Bob"}, sync.Service("Contacts").Select(Function(r) r("FirstName").ToString))
            ' A successful run stamps the upload time with the current moment. A contact counts as
            ' changed only when its modified time is later than this stamp.
            Dim firstUpload As Date = TalriNex.My.MySettings.Default.LastUploadTime
            Assert.True(Now.Subtract(firstUpload).TotalMinutes < 1)

            ' Ann changes after the first sync; only she is sent, and she is updated.
            Dim doc As XDocument = sync.Outlook()
            ' The first item is C1, because the contacts are written in that order.
            Dim ann As XElement = doc.Descendants("item").First
            ' The modified time is set five minutes ahead, so it is later than the stored upload
            ' time. The "s" format writes a sortable ISO time that the reader can parse.
            ann.SetAttributeValue("modified", Now.AddMinutes(5).ToString("s"))
            ann.Elements("property").First(Function(p) p.@name = "FirstName").Value = "Anne"
            ' The change is saved to the same file the program reads. Clearing the status box then
            ' leaves only the second run's lines to check.
            doc.Save(Path.Combine(sync.Folder, "outlook.xml"))
            sync.Form.rtbStatus.Clear()
            status = sync.Run()
            Assert.Contains("Found 1 Contacts with Email Addresses", status)
            Assert.Contains("Inserted: 0, Updated: 1, Ignored: 0", status)
            ' The service still holds two rows, and Ann's row was changed in place rather than
            ' added again.
            Assert.Equal({"Anne", "Bob"}, sync.Service("Contacts").Select(Function(r) r("FirstName").ToString))
            Assert.True(TalriNex.My.MySettings.Default.LastUploadTime > firstUpload)
        End Using
    End Sub

    <Fact>
    Public Sub ListsModeFillsOneListPerCategoryAndTheListFiles()
        Using sync As New Sync(Sync.Contact("C1", "ann@example.com", "Ann", "Clients, VIP") & Sync.Contact("C2", "bob@example.com", "Bob"))
            TalriNex.My.MySettings.Default.CreateSeperateLists = True
            TalriNex.My.MySettings.Default.CreateListTextFiles = True
            ' Both runs report 2 inserted. Yet the service ends with one row per list and address,
            ' so the second run does not duplicate list members.
            For i As Integer = 1 To 2
                Assert.Contains("Inserted: 2, Updated: 0, Ignored: 0", sync.Run())
            Next
            Dim lists = sync.Service("ListContacts").Select(Function(r) r("list_name") & ":" & r("Email1Address")).OrderBy(Function(s) s)
            ' Ann's two categories put her in two lists. Bob has no category, so he goes to
            ' Uncategorized.
            Assert.Equal({"Clients:ann@example.com", "Uncategorized:bob@example.com", "VIP:ann@example.com"}, lists)
            Dim header As String = "email_address" & vbTab & "first_name" & vbTab & "last_name" & vbTab & "unique_id"
            ' Each list's file is named after the list in lower case. It holds a tab-separated
            ' header plus one line per member, so Uncategorized has 2 lines.
            Assert.Equal({header, "ann@example.com" & vbTab & "Ann" & vbTab & "Doe" & vbTab & "C1"}, File.ReadAllLines(Path.Combine("c:\sync_lists", "vip.txt")))
            Assert.Equal(2, File.ReadAllLines(Path.Combine("c:\sync_lists", "uncategorized.txt")).Length)
        End Using
    End Sub

    <Fact>
    Public Sub ALoadAfterAFailedOneOnTheSameInstanceReadsTheContacts()
        Fresh("<outlook><folder name='Personal Folders' entryid='STORE1'><folder name='Contacts' type='olContactItem'>" & Sync.Contact("C1", "ann@example.com", "Ann") & "</folder></folder></outlook>")
        ' Both loads use the same instance and the same table, so the second call must work after
        ' the first fails.
        Dim bo As New TalriNex.OutlookBO
        Dim contacts As New DataTable
        ' These are the columns the load writes for each contact, plus the one selected field.
        For Each column As String In {"Categories", "EntryID", "Source", "FolderName", "LastModificationTime", "Email1Address"}
            contacts.Columns.Add(column)
        Next
        Dim fields As New Specialized.StringCollection From {"Email1Address"}
        ' With no folder selected, the load returns False.
        Assert.False(bo.LoadNewAndChangedContacts(New Specialized.StringCollection, #1/1/1970#, fields, False, True, contacts, New Specialized.StringDictionary))
        Assert.True(bo.LoadNewAndChangedContacts(New Specialized.StringCollection From {"STORE1"}, #1/1/1970#, fields, False, True, contacts, New Specialized.StringDictionary))
        Assert.Equal({"ann@example.com"}, contacts.Rows.Cast(Of DataRow).Select(Function(r) r("Email1Address")))
    End Sub

    <Fact>
    Public Sub MoreContactsThanOneBatchAreAllSent()
        ' Seven contacts with a limit of 3 per transfer need more than two transfers. All 7 being
        ' inserted shows that none is lost between transfers.
        Dim contacts As String = String.Concat(Enumerable.Range(1, 7).Select(Function(i) Sync.Contact("C" & i, "p" & i & "@example.com", "P" & i)))
        Using sync As New Sync(contacts)
            TalriNex.My.MySettings.Default.MaxTransferAmount = 3
            Assert.Contains("Inserted: 7, Updated: 0, Ignored: 0", sync.Run())
            Assert.Equal(7, sync.Service("Contacts").Length)
        End Using
    End Sub

    <Fact>
    Public Sub AnErrorFromTheServiceLeavesTheUploadTime()
        Using sync As New Sync(Sync.Contact("C1", "ann@example.com", "Ann"))
            ' A key of only a space makes the service answer with an error.
            TalriNex.My.MySettings.Default.ServiceKey = " "
            Dim status As String = sync.Run()
            Assert.Contains("No service key was given.", status)
            Assert.DoesNotContain("Done", status)
            ' The upload time keeps its reset value, so the next sync will send the same contacts
            ' again.
            Assert.Equal(#1/1/1970#, TalriNex.My.MySettings.Default.LastUploadTime)
            Assert.Empty(sync.Service("Contacts"))
        End Using
    End Sub

    <Fact>
    Public Sub StopDuringTheLoadUploadsNothing()
        ' Four hundred contacts keep the load busy long enough for Stop to be pressed during it.
        Dim contacts As String = String.Concat(Enumerable.Range(1, 400).Select(Function(i) Sync.Contact("C" & i, "p" & i & "@example.com", "P" & i)))
        Using sync As New Sync(contacts)
            ' Stop is pressed as soon as the load has begun to read the folder.
            AddHandler sync.Form.rtbStatus.TextChanged, Sub()
                                                             ' The handler runs on each status change during Run.
                                                             ' It clicks Stop once the folder count is posted
                                                             ' while Stop is still shown, which limits it to a
                                                             ' single click.
                                                             If sync.Form.rtbStatus.Text.Contains("Found 400 Contacts in") And sync.Form.btnStop.Visible Then sync.Form.btnStop.PerformClick()
                                                         End Sub
            Dim status As String = sync.Run()
            Assert.Contains("Process stopped", status)
            ' After stopping, the Sync button is shown again.
            Assert.True(sync.Form.btnSync.Visible)
            Assert.Empty(sync.Service("Contacts"))
            Assert.Equal(#1/1/1970#, TalriNex.My.MySettings.Default.LastUploadTime)
        End Using
    End Sub
End Class

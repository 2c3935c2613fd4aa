''' <summary>
''' Each result row the service holds becomes a journal item under a job folder in the contact data
''' file, linked to the contact it names, and the row is then marked consumed. The Result helper
''' builds the XML rows. Sync writes them into the service's data file and starts the server. Run
''' presses Sync with upload and download off, so only results are handled. Outlook() and Service()
''' then read back both files. The test then checks the folder, each item's properties and links,
''' and that a second run adds nothing.
''' </summary>
Public Class ResultsTests
    Inherits ConfiguredTest

    ''' <summary>
    ''' The numbers derive from id: id 2 gives roster ordinal 20, a view URL ending in /2 and an
    ''' event on day 2. The day is one digit after a fixed "0", so id must stay between 1 and 9.
    ''' </summary>
    Private Shared Function Result(ByVal table As String, ByVal id As Integer, ByVal entryId As String, ByVal status As String, Optional ByVal details As String = "") As String
        Return "<" & table & "><service_key>acct</service_key><id>" & id & "</id><entry_id>" & entryId & "</entry_id><job_number>100</job_number>" & _
            "<roster_ordinal>" & id * 10 & "</roster_ordinal><subject>Spring</subject><view_doc_url>http://view/" & id & "</view_doc_url>" & _
            "<status>" & status & "</status><status_description>mailbox full</status_description><click_details>" & details & "</click_details>" & _
            "<event_time>2026-03-0" & id & "T10:00:00</event_time></" & table & ">"
    End Function

    <Fact>
    Public Sub EachResultBecomesAJournalItemLinkedToItsContact()
        ' There are six rows over four tables. The last row names an entry id that no contact has,
        ' so only five items can be made from them.
        Dim results As String = Result("Delivery", 1, "C1", "Sent") & Result("Delivery", 2, "C2", "Bounced") & Result("Open", 3, "C1", "") & _
            Result("Click", 4, "C2", "", "http://shop/") & Result("Unsubscribe", 5, "C1", "") & Result("Open", 6, "X9", "")
        Using sync As New Sync(Sync.Contact("C1", "ann@example.com", "Ann") & Sync.Contact("C2", "bob@example.com", "Bob"), results)
            Dim s = TalriNex.My.MySettings.Default
            s.Upload = False
            s.Download = False
            ' The limit is 2 per transfer, while six rows are waiting. The status still has to
            ' report "Processed 2 results" and end with Done.
            s.MaxTransferAmount = 2
            Dim status As String = sync.Run()
            Assert.Contains("Processed 2 results", status)
            Assert.Contains(": Done", status)

            ' The folder name joins the shared job number and subject, and every row shares them,
            ' so exactly one folder must exist.
            Dim folders = sync.Outlook().Descendants("folder").Where(Function(f) f.@name = "Cyvonia 100 (Spring)").ToList
            Assert.Single(folders)
            Assert.Equal("olJournalItem", folders(0).@type)
            Dim items = folders(0).Elements("item").ToList
            Assert.Equal(5, items.Count)
            Dim value = Function(item As XElement, name As String) item.Elements("property").First(Function(p) p.@name = name).Value
            ' Items keep the order of the rows. A bounce appends its status description, and a
            ' click appends its click details.
            Assert.Equal({"Sent", "Bounced: mailbox full", "Opened", "Clicked: http://shop/", "Unsubscribed"}, items.Select(Function(i) value(i, "Subject")))
            Assert.Equal({"C1", "C2", "C1", "C2", "C1"}, items.Select(Function(i) i.Element("link").@entryid))
            Dim bounce As XElement = items(1)
            Assert.Equal("E-mail Message", value(bounce, "Type"))
            Assert.Equal("Cyvonia", value(bounce, "Companies"))
            Assert.Equal("http://view/2", value(bounce, "Body"))
            Assert.Equal("2026-03-02T10:00:00", value(bounce, "Start"))
            Assert.Equal("2026-03-02T10:00:00", value(bounce, "End"))
            Assert.Equal({"100", "20", "2"}, {value(bounce, "Job Number"), value(bounce, "Roster Ordinal"), value(bounce, "History ID")})

            ' The result whose contact is unknown is consumed all the same, and none is left.
            For Each table As String In {"Delivery", "Open", "Click", "Unsubscribe"}
                ' Every row in every table, including the one with the unknown contact, must be
                ' flagged consumed.
                Assert.All(sync.Service(table), Sub(r) Assert.Equal("true", r("consumed")))
            Next
            sync.Form.rtbStatus.Clear()
            ' The status box is cleared first, so this check sees only the second run's lines.
            ' With nothing left unconsumed, no results are processed and no items are added.
            Assert.DoesNotContain("Processed", sync.Run())
            Assert.Equal(5, sync.Outlook().Descendants("folder").Single(Function(f) f.@name = "Cyvonia 100 (Spring)").Elements("item").Count)
        End Using
    End Sub
End Class

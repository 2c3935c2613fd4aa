Imports System.Windows.Forms

''' <summary>
''' Each test builds a Sync from one local contact and the service's XML, then checks the local
''' items and service records it reads back afterward.
''' </summary>
Public Class DownloadTests
    Inherits ConfiguredTest

    ''' <summary>
    ''' Changed matches the local contact's EntryID and was modified after the last download; NewOne
    ''' has an empty EntryID, so it is a new contact.
    ''' </summary>
    Private Const Changed As String = "<Contacts><service_key>acct</service_key><EntryID>C1</EntryID><Email1Address>ann@example.com</Email1Address>" & _
        "<FirstName>Annie</FirstName><LastName>Doe</LastName><Categories>Friends</Categories><service_modified>2026-06-01T00:00:00</service_modified></Contacts>"
    Private Const NewOne As String = "<Contacts><service_key>acct</service_key><EntryID /><Email1Address>nina@example.com</Email1Address>" & _
        "<FirstName>Nina</FirstName><LastName>New</LastName><Categories>Clients, VIP</Categories><service_modified>2026-06-02T00:00:00</service_modified></Contacts>"

    ''' <summary>A download-only sync whose last download was on 1 February 2026.</summary>
    Private Shared Function DownloadSync(ByVal localModified As String, ByVal serviceData As String) As Sync
        ' The local contact differs from Changed in first name and categories, and localModified
        ' decides whether it also changed after the last download.
        Dim sync As New Sync(Sync.Contact("C1", "ann@example.com", "Ann", "Work", localModified), serviceData)
        ' MySettings.Default is shared across tests, so each test sets every value it relies on.
        Dim s = TalriNex.My.MySettings.Default
        s.Upload = False
        s.Results = False
        s.LastDownloadTime = #2/1/2026#
        Return sync
    End Function

    Private Shared Function Value(ByVal item As XElement, ByVal name As String) As String
        Return item.Elements("property").First(Function(p) p.@name = name).Value
    End Function

    <Fact>
    Public Sub NewAndChangedContactsArriveInOutlook()
        Using sync = DownloadSync("2026-01-01T00:00:00", Changed & NewOne)
            ' Even with MaxTransferAmount at 1, both records are expected to arrive.
            TalriNex.My.MySettings.Default.MaxTransferAmount = 1
            Dim status As String = sync.Run()
            Assert.Contains(": Done", status)
            Dim items = sync.Outlook().Descendants("item").ToList
            Assert.Equal(2, items.Count)
            Assert.Equal({"Annie", "Doe", "Friends"}, {Value(items(0), "FirstName"), Value(items(0), "LastName"), Value(items(0), "Categories")})
            Dim nina As XElement = items(1)
            Assert.Equal({"nina@example.com", "Nina", "New", "Clients, VIP"}, {Value(nina, "Email1Address"), Value(nina, "FirstName"), Value(nina, "LastName"), Value(nina, "Categories")})
            ' A completed run moves LastDownloadTime to the current time.
            Assert.True(Now.Subtract(TalriNex.My.MySettings.Default.LastDownloadTime).TotalMinutes < 1)

            ' The service now knows Nina by her Outlook EntryID, and nothing is left to download.
            Assert.Equal(nina.@entryid, sync.Service("Contacts").Single(Function(r) r("Email1Address") = "nina@example.com")("EntryID"))
            ' The old time is set again, so only the stored EntryID keeps the second run from
            ' processing the records or adding a duplicate.
            TalriNex.My.MySettings.Default.LastDownloadTime = #2/1/2026#
            sync.Form.rtbStatus.Clear()
            Assert.DoesNotContain("Processed", sync.Run())
            Assert.Equal(2, sync.Outlook().Descendants("item").Count)
        End Using
    End Sub

    ''' <summary>
    ''' When the local contact was also changed after the last download, ConflictResolution picks
    ''' the service version, the local one, or leaves the item unsaved; each case marks the record
    ''' downloaded with its service time.
    ''' </summary>
    <Theory>
    <InlineData("Cyvonia", "Annie", True)>
    <InlineData("Local", "Ann", True)>
    <InlineData("Nothing", "Ann", False)>
    Public Sub AConflictFollowsTheSetting(ByVal resolution As String, ByVal firstName As String, ByVal saved As Boolean)
        Using sync = DownloadSync("2026-03-01T00:00:00", Changed)
            TalriNex.My.MySettings.Default.ConflictResolution = resolution
            Assert.Contains(": Done", sync.Run())
            Dim ann As XElement = sync.Outlook().Descendants("item").Single
            Assert.Equal(firstName, Value(ann, "FirstName"))
            ' An unchanged modified attribute means the item was not saved.
            Assert.Equal(saved, ann.@modified <> "2026-03-01T00:00:00")
            Assert.Equal("2026-06-01T00:00:00", sync.Service("Contacts").Single()("downloaded"))
        End Using
    End Sub

    <Fact>
    Public Sub AskShowsTheDifferingFieldsAndTakesTheChosenVersion()
        Using sync = DownloadSync("2026-03-01T00:00:00", Changed)
            ' WithDialog runs the sync and handles the conflict dialog when it opens; each row
            ' holds the local value, the field name and the service value, and only differing
            ' fields appear.
            WithDialog(Of TalriNex.frmConflict)(Sub() sync.Run(),
                Sub(dlg)
                    Dim rows = dlg.dgvConflicts.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value & "|" & r.Cells(1).Value & "|" & r.Cells(2).Value)
                    Assert.Equal({"Ann|FirstName|Annie", "Work|Categories|Friends"}, rows)
                    ' Clicking this button takes the service version and lets the sync finish.
                    dlg.btnChooseCyvonia.PerformClick()
                End Sub)
            Assert.Contains(": Done", sync.Form.rtbStatus.Text)
            Assert.Equal("Annie", Value(sync.Outlook().Descendants("item").Single, "FirstName"))
        End Using
    End Sub
End Class

Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports TalriNex

''' <summary>
''' A sync as the program runs it: the Outlook stand-in's file, the Outlander stand-in on a free
''' loopback port, and frmMain's Sync button.
''' </summary>
Friend Class Sync
    Implements IDisposable

    ''' <summary>
    ''' This is the fresh folder made by Fresh. It holds outlook.xml and the service's data file.
    ''' </summary>
    Public ReadOnly Folder As String
    Public ReadOnly DataFile As String
    ''' <summary>
    ''' The form is built with the object and shown at the end of the constructor, after every
    ''' setting it reads has been set.
    ''' </summary>
    Public ReadOnly Form As New frmMain
    Private _server As Outlander.Server

    Public Sub New(ByVal contacts As String, Optional ByVal serviceData As String = Nothing)
        Folder = Fresh("<outlook><folder name='Personal Folders' entryid='STORE1'><folder name='Contacts' type='olContactItem'>" & contacts & "</folder></folder></outlook>")
        DataFile = Path.Combine(Folder, "outlander.xml")
        If serviceData IsNot Nothing Then File.WriteAllText(DataFile, "<Outlander>" & serviceData & "</Outlander>")
        ' Binding to port 0 lets the system choose a free loopback port. It is freed again so the
        ' server can listen on it. This relies on no other process taking the port in between.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim url As String = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/Outlander/Sync.asmx"
        probe.Stop()
        _server = New Outlander.Server(url, DataFile)
        _server.Start()
        Dim s = TalriNex.My.MySettings.Default
        ' This setting is the service address the program calls, so it must point at the server
        ' that was just started.
        s("TalriNex_Outlander_Sync") = url
        s.ServiceKey = "acct"
        ' The selected folder matches the entryid given to the top folder in the XML, and the
        ' three fields match the properties that Contact writes.
        s.SelectedFolders = New Specialized.StringCollection From {"STORE1"}
        s.SelectedFields = New Specialized.StringCollection From {"Email1Address", "FirstName", "LastName"}
        Form.Show()
    End Sub

    ''' <summary>A contact of the Outlook stand-in's file.</summary>
    Public Shared Function Contact(ByVal id As String, ByVal email As String, ByVal first As String, Optional ByVal categories As String = Nothing, Optional ByVal modified As String = "2026-01-01T00:00:00") As String
        Return "<item class='ContactItem' entryid='" & id & "' modified='" & modified & "'><property name='Email1Address'>" & email & "</property>" & _
            "<property name='FirstName'>" & first & "</property><property name='LastName'>Doe</property>" & _
            If(categories Is Nothing, "", "<property name='Categories'>" & categories & "</property>") & "</item>"
    End Function

    ''' <summary>Presses Sync and returns the status box, newest line first.</summary>
    Public Function Run() As String
        Form.btnSync.PerformClick()
        Return Form.rtbStatus.Text
    End Function

    ''' <summary>The Outlander stand-in's rows of one table.</summary>
    Public Function Service(ByVal table As String) As DataRow()
        Dim ds As New DataSet
        If File.Exists(DataFile) Then ds.ReadXml(DataFile)
        If Not ds.Tables.Contains(table) Then Return {}
        ' An empty filter returns every row. When an EntryID column exists, rows are sorted by it,
        ' so sequence comparisons in the tests do not depend on file order.
        Return ds.Tables(table).Select("", If(ds.Tables(table).Columns.Contains("EntryID"), "EntryID", ""))
    End Function

    ''' <summary>The Outlook stand-in's file.</summary>
    Public Function Outlook() As XDocument
        Return XDocument.Load(Path.Combine(Folder, "outlook.xml"))
    End Function

    ''' <summary>
    ''' The form is disposed before the server stops.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
        _server.Stop()
    End Sub
End Class

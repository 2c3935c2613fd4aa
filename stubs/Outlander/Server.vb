' Stand-in for the Cyvonia Outlander web service: the SOAP 1.1 side. It listens with HttpListener,
' reads each document/literal request of the four operations, hands it to Service, and writes the
' response. DataSets travel as .NET serializes them: an XML schema followed by a diffgram.
Imports System.Data
Imports System.IO
Imports System.Net
Imports System.Xml

''' <summary>
''' Answers every path on the URL's host and port, because the listener prefix keeps only the
''' scheme, host and port. It picks the operation by the local name of the body's first child
''' element alone; no SOAPAction header is read.
''' </summary>
Public Class Server
    Public Const Ns As String = "http://www.cyvonia.com/Outlander/"
    Private Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"

    Private _listener As New HttpListener
    Private _service As Service

    Public Sub New(ByVal url As String, ByVal dataFile As String)
        _listener.Prefixes.Add(New Uri(url).GetLeftPart(UriPartial.Authority) & "/")
        _service = New Service(dataFile)
    End Sub

    Public Sub Start()
        _listener.Start()
        Dim t As New Threading.Thread(AddressOf Listen)
        t.IsBackground = True
        t.Start()
    End Sub

    Public Sub [Stop]()
        _listener.Close()
    End Sub

    Private Sub Listen()
        While _listener.IsListening
            Dim context As HttpListenerContext
            Try
                context = _listener.GetContext()
            Catch ex As Exception
                Return
            End Try
            Try
                Answer(context)
            Catch ex As Exception
                Console.WriteLine(ex.ToString)
                ' A failing or unknown call ends here with status 500 and an empty body. An
                ' ASP.NET web service would instead report the error as a SOAP Fault element in
                ' its 500 response.
                context.Response.StatusCode = 500
                context.Response.Close()
            End Try
        End While
    End Sub

    Private Sub Answer(ByVal context As HttpListenerContext)
        Dim request As New XmlDocument
        request.Load(context.Request.InputStream)
        Dim nsm As New XmlNamespaceManager(request.NameTable)
        nsm.AddNamespace("soap", SoapNs)
        Dim op As XmlElement = request.SelectSingleNode("/soap:Envelope/soap:Body/*", nsm)
        Dim a As New Args(op)
        Dim out As New List(Of Object)
        Dim result As String
        ' The service's calls are made one at a time, in the order they arrive.
        SyncLock _service
            Select Case op.LocalName
                Case "RemoveAllSyncLists"
                    result = _service.RemoveAllSyncLists(a.Text("serviceKey"))
                Case "UploadContacts"
                    Dim processed, inserted, updated As Integer
                    result = _service.UploadContacts(a.Text("serviceKey"), a.Flag("createSeperateLists"), a.Data("ds"), processed, inserted, updated)
                    out.AddRange({"numberProcessed", processed, "inserted", inserted, "updated", updated})
                Case "GetJobResults"
                    Dim consumed As DataSet = a.Data("consumedDS")
                    Dim results As DataSet = Nothing
                    Dim total As Integer
                    result = _service.GetJobResults(a.Text("serviceKey"), a.Number("maxTransferAmount"), consumed, results, total)
                    out.AddRange({"consumedDS", consumed, "resultDS", results, "totalRecords", total})
                Case "DownloadNewAndChangedContacts"
                    Dim consumed As DataSet = a.Data("consumedDS")
                    Dim contacts As DataSet = Nothing
                    Dim total As Integer
                    result = _service.DownloadNewAndChangedContacts(a.Text("serviceKey"), a.Time("lastDownloadTime"), a.Number("maxTransferAmount"), consumed, contacts, total)
                    out.AddRange({"consumedDS", consumed, "newAndChangedDS", contacts, "totalRecords", total})
                Case Else
                    Throw New InvalidOperationException("Unknown operation " & op.LocalName)
            End Select
        End SyncLock

        context.Response.ContentType = "text/xml; charset=utf-8"
        Using w As XmlWriter = XmlWriter.Create(context.Response.OutputStream, New XmlWriterSettings With {.Encoding = New Text.UTF8Encoding(False)})
            w.WriteStartElement("soap", "Envelope", SoapNs)
            w.WriteStartElement("soap", "Body", SoapNs)
            w.WriteStartElement(op.LocalName & "Response", Ns)
            w.WriteElementString(op.LocalName & "Result", Ns, result)
            For i As Integer = 0 To out.Count - 1 Step 2
                Dim value As Object = out(i + 1)
                If TypeOf value Is DataSet Then
                    ' A DataSet as XmlSerializer writes it: its schema, then the diffgram.
                    w.WriteStartElement(out(i), Ns)
                    CType(value, DataSet).WriteXmlSchema(w)
                    CType(value, DataSet).WriteXml(w, XmlWriteMode.DiffGram)
                    w.WriteEndElement()
                ElseIf value IsNot Nothing Then
                    w.WriteElementString(out(i), Ns, XmlConvert.ToString(CInt(value)))
                End If
            Next
            w.WriteEndDocument()
        End Using
        context.Response.Close()
    End Sub

    ''' <summary>The arguments of one operation, each a child element named as the parameter.</summary>
    Private Class Args
        Private _op As XmlElement

        Public Sub New(ByVal op As XmlElement)
            _op = op
        End Sub

        Private Function Element(ByVal name As String) As XmlElement
            For Each e As XmlNode In _op.ChildNodes
                If e.LocalName = name Then Return e
            Next
            Return Nothing
        End Function

        Public Function Text(ByVal name As String) As String
            Dim e As XmlElement = Element(name)
            Return If(e Is Nothing, "", e.InnerText)
        End Function

        Public Function Flag(ByVal name As String) As Boolean
            Return XmlConvert.ToBoolean(Text(name))
        End Function

        Public Function Number(ByVal name As String) As Integer
            Return XmlConvert.ToInt32(Text(name))
        End Function

        Public Function Time(ByVal name As String) As Date
            Return XmlConvert.ToDateTime(Text(name), XmlDateTimeSerializationMode.Local)
        End Function

        ''' <summary>The DataSet of a parameter, read with its schema from the diffgram; Nothing when absent.</summary>
        Public Function Data(ByVal name As String) As DataSet
            Dim e As XmlElement = Element(name)
            If e Is Nothing OrElse Not e.HasChildNodes Then Return Nothing
            Dim ds As New DataSet
            For Each part As XmlNode In e.ChildNodes
                If part.LocalName = "schema" Then ds.ReadXmlSchema(New XmlNodeReader(part))
                If part.LocalName = "diffgram" Then ds.ReadXml(New XmlNodeReader(part), XmlReadMode.DiffGram)
            Next
            Return ds
        End Function
    End Class
End Class

Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' A small SMTP server on the loopback port 25 (the settings name "localhost"), keeping each
''' message it receives as text.
''' </summary>
Friend Class SmtpSink
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Private _listeners As New List(Of TcpListener)

    Public Sub New()
        For Each address As IPAddress In {IPAddress.Loopback, IPAddress.IPv6Loopback}
            Dim l As New TcpListener(address, 25)
            l.Start()
            _listeners.Add(l)
            Dim t As New Threading.Thread(Sub() Serve(l))
            t.IsBackground = True
            t.Start()
        Next
    End Sub

    Private Sub Serve(ByVal listener As TcpListener)
        Try
            While True
                Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                    Dim reader As New StreamReader(stream)
                    Dim writer As New StreamWriter(stream) With {.NewLine = vbCrLf, .AutoFlush = True}
                    writer.WriteLine("220 localhost")
                    Dim line As String = reader.ReadLine()
                    While line IsNot Nothing
                        If line.StartsWith("DATA") Then
                            writer.WriteLine("354 go on")
                            Dim text As New Text.StringBuilder
                            line = reader.ReadLine()
                            While line <> "."
                                text.AppendLine(line)
                                line = reader.ReadLine()
                            End While
                            SyncLock Messages
                                Messages.Add(text.ToString)
                            End SyncLock
                            writer.WriteLine("250 kept")
                        ElseIf line.StartsWith("QUIT") Then
                            writer.WriteLine("221 bye")
                            Exit While
                        Else
                            writer.WriteLine("250 ok")
                        End If
                        line = reader.ReadLine()
                    End While
                End Using
            End While
        Catch ex As Exception
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each l As TcpListener In _listeners
            l.Stop()
        Next
    End Sub
End Class

Friend Module Queues
    ''' <summary>Points the MSMQ stand-in at a new folder and returns it.</summary>
    Function NewFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "msmq-" & Guid.NewGuid.ToString("N"))
        Environment.SetEnvironmentVariable("CYVONIA_MSMQ_FOLDER", dir)
        Return dir
    End Function

    ''' <summary>The messages delivered to one queue, oldest first.</summary>
    Function Received(ByVal dir As String, ByVal ParamArray queue As String()) As XElement()
        Dim q As String = Path.Combine({dir}.Concat(queue).ToArray)
        If Not Directory.Exists(q) Then Return {}
        Return Directory.GetFiles(q).OrderBy(Function(f) f).Select(Function(f) XElement.Load(f)).ToArray
    End Function
End Module

Friend Module MachineConfig
    ''' <summary>
    ''' Lays a machine cyvonia.config with these settings over the shipped one, written whole as a
    ''' rename, and waits until the reader has reloaded it. Nothing removes it.
    ''' </summary>
    Sub Lay(ByVal ParamArray keyValues As String())
        Dim adds As String = ""
        For i As Integer = 0 To keyValues.Length - 1 Step 2
            adds &= New XElement("add", New XAttribute("key", keyValues(i)), New XAttribute("value", keyValues(i + 1))).ToString
        Next
        adds &= "<add key=""Machine.Stamp"" value=""" & Guid.NewGuid.ToString & """ />"
        Dim stamp As String = XElement.Parse("<x>" & adds & "</x>").Elements.Last.@value
        File.WriteAllText("cyvonia.config.new", "<c:configuration xmlns:c=""http://www.cyvonia.com""><configdata><name key=""machine"">" & adds & "</name></configdata></c:configuration>")
        File.Delete("cyvonia.config")
        File.Move("cyvonia.config.new", "cyvonia.config")
        WaitFor("Machine.Stamp", stamp)
    End Sub

    ''' <summary>Removes the machine file and waits until the reader has dropped it.</summary>
    Sub Remove()
        File.Delete("cyvonia.config")
        WaitFor("Machine.Stamp", Nothing)
    End Sub

    Function WaitFor(ByVal key As String, ByVal expected As String, Optional ByVal seconds As Integer = 20) As String
        Dim config = Cyvonia.Core.Config.Reader.GetInstance()
        Dim deadline As Date = Now.AddSeconds(seconds)
        While config.GetSetting(key) <> expected And Now < deadline
            Threading.Thread.Sleep(100)
        End While
        Return config.GetSetting(key)
    End Function
End Module

''' <summary>
''' Every test class starts from this. Under Mono, once System.Web's configuration has been read
''' (the Outlander proxy does), the test host's appSettings (Tests.dll.config, which the test host
''' names for the test's domain) are no longer found, while a program's own config file still is;
''' loading the reader before anything else keeps its folders.
''' </summary>
Public MustInherit Class ConfiguredTest
    Protected Sub New()
        Cyvonia.Core.Config.Reader.GetInstance()
    End Sub
End Class

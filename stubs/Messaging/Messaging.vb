' Stand-in for Message Queuing (System.Messaging). Mono's System.Messaging has no queue service
' behind it, so here Send delivers each message as a file: one folder per queue path under the
' folder in the environment variable CYVONIA_MSMQ_FOLDER (default: msmq in the working folder),
' e.g. ".\private$\logit_db" is msmq/private$/logit_db. Each file is an XML "message" element with
' the label and priority as attributes and the body as its text; a reader takes the files in name
' order. Only the members that Cyvonia.Core.Common calls are here.
Imports System.IO
Imports System.Xml.Linq

Public Enum MessagePriority
    Lowest = 0
    VeryLow = 1
    Low = 2
    Normal = 3
    AboveNormal = 4
    High = 5
    VeryHigh = 6
    Highest = 7
End Enum

Public Class ActiveXMessageFormatter
End Class

Public Class MessageQueueException
    Inherits Exception

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub
End Class

Public Class Message
    Public Body As Object
    Public Label As String = ""
    Public Priority As MessagePriority = MessagePriority.Normal
    Public Recoverable As Boolean
    Public Formatter As Object
End Class

Public Class MessageQueue
    Public Path As String
    Public Formatter As Object

    Public Sub New()
    End Sub

    Public Sub New(ByVal path As String)
        Me.Path = path
    End Sub

    ''' <summary>The folder of this queue: each part of the path below the machine name.</summary>
    Private Function Folder() As String
        If Path Is Nothing OrElse Path.Trim = "" Then Throw New MessageQueueException("The queue path is empty.")
        Dim dir As String = Environment.GetEnvironmentVariable("CYVONIA_MSMQ_FOLDER")
        If dir = "" Then dir = "msmq"
        For Each part As String In Path.Split("\"c)
            If part <> "" And part <> "." Then dir = IO.Path.Combine(dir, part)
        Next
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    Public Sub Send(ByVal obj As Object)
        Send(obj, If(TypeOf obj Is Message, CType(obj, Message).Label, ""))
    End Sub

    Public Sub Send(ByVal obj As Object, ByVal label As String)
        Dim msg As Message = TryCast(obj, Message)
        If msg Is Nothing Then
            msg = New Message
            msg.Body = obj
        End If
        Dim x As New XElement("message", New XAttribute("label", label), New XAttribute("priority", msg.Priority.ToString), _
            New XAttribute("recoverable", msg.Recoverable), If(msg.Body Is Nothing, "", msg.Body.ToString))
        ' Line breaks are written as character references, so the body is read back as sent.
        Using w As Xml.XmlWriter = Xml.XmlWriter.Create(IO.Path.Combine(Folder(), Date.UtcNow.Ticks.ToString("D19") & "_" & Guid.NewGuid.ToString("N") & ".xml"), _
                New Xml.XmlWriterSettings With {.NewLineHandling = Xml.NewLineHandling.Entitize})
            x.Save(w)
        End Using
    End Sub

    Public Sub Close()
    End Sub
End Class

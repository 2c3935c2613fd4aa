Imports System.Collections.Specialized
Imports System.IO
Imports Cyvonia.Core.Common

''' <summary>
''' IsValidSyntax returns a status rather than a Boolean, so a provider rule can report which
''' provider's rule rejected the address.
''' </summary>
Public Class EmailValidatorTests
    Inherits ConfiguredTest

    <Fact>
    Public Sub SyntaxAndProviderRulesGiveTheirStatus()
        Dim v As New EmailValidator
        Assert.Equal(EValidationStatus.Valid, v.IsValidSyntax("ann.lee@example.com"))
        Assert.Equal(EValidationStatus.Valid, v.IsValidSyntax("ann@mail.example.co.uk"))
        ' A quoted local part may hold a space, while the same space unquoted is rejected below.
        Assert.Equal(EValidationStatus.Valid, v.IsValidSyntax("""odd user""@example.com"))
        Assert.Equal(EValidationStatus.InvalidSyntax, v.IsValidSyntax(""))
        Assert.Equal(EValidationStatus.InvalidSyntax, v.IsValidSyntax("no-at-sign"))
        Assert.Equal(EValidationStatus.InvalidSyntax, v.IsValidSyntax("ann lee@example.com"))
        Assert.Equal(EValidationStatus.InvalidSyntax, v.IsValidSyntax("ann@example..com"))
        Assert.Equal(EValidationStatus.InvalidSyntax, v.IsValidSyntax("ann..lee@example.com"))
        Assert.Equal(EValidationStatus.InvalidSyntax, v.IsValidSyntax(".ann@example.com"))
        Assert.Equal(EValidationStatus.InvalidSyntax, v.IsValidSyntax("ann@example.com@example.com"))
        ' The domain's last label must be a known top-level domain, so a well-formed but unknown
        ' one is rejected.
        Assert.Equal(EValidationStatus.InvalidSyntax, v.IsValidSyntax("ann@example.nosuchtld"))
        Assert.Equal(EValidationStatus.Valid, v.IsValidSyntax("ann@[192.168.10.1]"))
        ' A bracketed domain is read as an IPv4 literal, each part 0 to 255, so 300 fails.
        Assert.Equal(EValidationStatus.InvalidSyntax, v.IsValidSyntax("ann@[300.168.10.1]"))
        Assert.Equal(EValidationStatus.Valid, v.IsValidSyntax("ann_lee@yahoo.com"))
        ' Each of these addresses is well formed, yet it fails a rule kept for its provider's
        ' domain, here a leading digit, dash or underscore or a two-letter name, and gets that
        ' provider's status.
        Assert.Equal(EValidationStatus.InvalidYahoo, v.IsValidSyntax("9ann@yahoo.com"))
        Assert.Equal(EValidationStatus.InvalidAOL, v.IsValidSyntax("ab@aol.com"))
        Assert.Equal(EValidationStatus.InvalidHotmail, v.IsValidSyntax("-ann@hotmail.com"))
        Assert.Equal(EValidationStatus.InvalidMSN, v.IsValidSyntax("_ann@msn.com"))
        Assert.Equal(EValidationStatus.InvalidErthLink, v.IsValidSyntax("1ann@earthlink.net"))
        Assert.Equal("ann", v.GetUserPart("ann@example.com"))
        Assert.Equal("example.com", v.GetDomainPart("ann@example.com"))
        ' An address that ends at the @ gives an empty domain, not Nothing.
        Assert.Equal("", v.GetDomainPart("ann@"))
    End Sub
End Class

''' <summary>
''' Queues.NewFolder starts a fresh folder that records each sent message as an XML element, with
''' label, priority and recoverable as attributes and the body as its value.
''' </summary>
Public Class QueueTests
    Inherits ConfiguredTest

    <Fact>
    Public Sub SendMSMQDeliversTheMessageToItsQueue()
        Dim dir As String = Queues.NewFolder()
        ' The test expects priority 5 to arrive as High and the False argument as a
        ' non-recoverable message.
        Assert.True(Util.SendMSMQ("hello", "greeting", ".\private$\notify", 5, False))
        Dim msg As XElement = Queues.Received(dir, "private$", "notify").Single
        Assert.Equal({"greeting", "High", "false", "hello"}, {msg.@label, msg.@priority, msg.@recoverable, msg.Value})
        ' An empty queue path makes SendMSMQ return False instead of throwing.
        Assert.False(Util.SendMSMQ("hello", "greeting", ""))
    End Sub

    <Fact>
    Public Sub LogITMessagesGoToTheDatabaseOrTheFileQueue()
        Dim dir As String = Queues.NewFolder()
        ' The ErrorInfo fields run host, application, function, a number, message, details, job
        ' and a second number, in the order the insert statement lists them.
        Diagnostics.SendMessageToLogIT(New ErrorInfo("host1", "app1", "fn1", 3, "it's broken", "details", "J1", 42))
        ' With False as the second argument, the error goes to the file queue rather than the
        ' database queue.
        Diagnostics.SendMessageToLogIT(New ErrorInfo("host1", "app1", "fn1", 3, "it broke", "details", "J1", 42), False)
        ' An ErrorInfo given only host and application is still logged, so the database queue
        ' holds two messages.
        Diagnostics.SendMessageToLogIT(New ErrorInfo("host1", "app2"))
        Dim dbs As XElement() = Queues.Received(dir, "private$", "logit_db")
        ' Numbers left empty are written as 0, so the statement stays valid.
        Assert.Contains("'app2','',0,'',0,", dbs(1).Value)
        Dim db As XElement = dbs(0)
        Assert.Equal("DB=localhost.logit", db.@label)
        Assert.StartsWith("insert into log (host,application,", db.Value)
        Assert.Contains("'app1','fn1',3,'J1',42,", db.Value)
        ' A single quote inside text is doubled, so the SQL literal stays closed.
        Assert.Contains("'it''s broken'", db.Value)
        Dim file As XElement = Queues.Received(dir, "private$", "logit_file").Single
        Assert.Equal("FILE=cyvonia.log", file.@label)
        ' The file queue gets one colon-separated line instead of an insert statement.
        Assert.Contains(":app1:fn1:3:J1:42:", file.Value)
    End Sub

    <Fact>
    Public Sub ABMExceptionLogsItselfToTheDatabaseQueue()
        Dim dir As String = Queues.NewFolder()
        ' Cleaning a Nothing zip code fails inside, and the failure is logged rather than thrown.
        Assert.Null(Util.CleanZipCode(Nothing))
        Dim logged As XElement = Queues.Received(dir, "private$", "logit_db").Single
        Assert.Contains("'Cyvonia.Core.Common','',0,'',0,'',0,'Cyvonia.Core.Common',", logged.Value)
        ' The arguments are type, application, message, debug text, job, a number, customer number
        ' and datashare number.
        Dim ex As New BMException(BMException.exType.MissingConfig, "app2", "no key", "debug", "J9", 7, "1234", "7")
        ex.Log()
        Dim second As String = Queues.Received(dir, "private$", "logit_db").Last.Value
        Assert.Contains("'app2'", second)
        ' The MissingConfig type is written as the number 4, before the job and the number.
        Assert.Contains(",4,'J9',7,", second)
        ' Log appends the customer and datashare numbers to the debug text.
        Assert.Contains("'debug Customer Number: 1234 Datashare Number: 7'", second)
    End Sub

    <Fact>
    Public Sub JobsAreQueuedWithTheirDirectivesOrTheirDataSet()
        Dim dir As String = Queues.NewFolder()
        Dim job As JobSetup = JobFiles.SampleJob()
        ' The schedule queue gets the file's directive lines as one body, labelled with a
        ' bw<guid>.in name and sent at Normal priority.
        Assert.True(JobsSetupUtil.QueueJobScheduleFile(42, "ann", "1234", "7", job, "WEB1", ".\private$\jobs", "Blast ", "http://web1/", -1, ""))
        ' The fax queue gets the whole JobSetup as XML, labelled with the class name, customer and
        ' datashare, then user number, user name, host, service and URL; priority 6 arrives as
        ' VeryHigh.
        Assert.True(JobsSetupUtil.QueueTxFaxScheduleFile(42, "ann", "1234", "7", job, "WEB1", ".\private$\fax", "Fax", "http://web1/", 6))
        Assert.True(JobsSetupUtil.QueueDynamicJobScheduleFile(42, "ann", "1234", "7", job, "WEB1", ".\private$\dc", "DC", "http://web1/"))
        Dim scheduled As XElement = Queues.Received(dir, "private$", "jobs").Single
        Assert.Matches("^bw[0-9a-f-]{36}\.in$", scheduled.@label)
        Assert.Equal("Normal", scheduled.@priority)
        ' The body holds the same lines CreateJobScheduleFile writes, joined by CRLF, with the
        ' padded docdir.
        Assert.Contains("$customernumber 1234" & vbCrLf & "$docdir 00001234_0007" & vbCrLf, scheduled.Value)
        Dim fax As XElement = Queues.Received(dir, "private$", "fax").Single
        Assert.Equal("TxFax.TxFaxBO|1234|7|42;ann;WEB1;Fax;http://web1/", fax.@label)
        Assert.Equal("VeryHigh", fax.@priority)
        Dim sent As New JobSetup
        ' The body reads back into a JobSetup, which shows it is the data set's own XML.
        sent.ReadXml(New StringReader(fax.Value))
        Assert.Equal("Spring sale", sent.Job(0).Subject)
        Assert.StartsWith("DCJobEngine.DCJobBO|1234|7|", Queues.Received(dir, "private$", "dc").Single.@label)
    End Sub
End Class

''' <summary>
''' Each test here that needs delivered mail opens an SmtpSink, which captures the raw text of every
''' message it receives.
''' </summary>
Public Class MailTests
    Inherits ConfiguredTest

    ''' <summary>
    ''' Sent polls every 50 ms for up to ten seconds until count messages have arrived, then returns
    ''' whatever is there, so callers still check the count.
    ''' </summary>
    Private Shared Function Sent(ByVal sink As SmtpSink, ByVal count As Integer) As List(Of String)
        Dim deadline As Date = Now.AddSeconds(10)
        While sink.Messages.Count < count And Now < deadline
            Threading.Thread.Sleep(50)
        End While
        Return sink.Messages
    End Function

    <Fact>
    Public Sub EveryNotifyFormSendsThroughTheConfiguredServer()
        Dim attachment As String = Path.GetTempFileName()
        File.WriteAllText(attachment, "report body")
        Using sink As New SmtpSink
            Util.Notify("ops@example.com", "app@example.com", "s1", "b1", "app")
            Diagnostics.Notify("ops@example.com", "s2", "b2", "app")
            Diagnostics.Notify("ops@example.com", "s3", "<b>b3</b>", "utf-8", True, "app")
            ' Several recipients are accepted separated by a semicolon, and by a comma in the
            ' sixth message.
            Diagnostics.Notify("app@example.com", "ops@example.com;boss@example.com", "s4", "b4", "app", attachment)
            Diagnostics.Notify("app@example.com", "ops@example.com", "s5", "b5", "", False, "app", "")
            Diagnostics.Notify("app@example.com", "a@example.com,b@example.com", "s6", "b6", "app")
            Dim mails As List(Of String) = Sent(sink, 6)
            Assert.Equal(6, mails.Count)
            For i As Integer = 1 To 6
                Assert.Contains("Subject: s" & i, mails(i - 1))
            Next
            ' The Notify form without a sender uses the configured alert address as From.
            Assert.Contains("From: admin@localhost", mails(1))
            Assert.Contains("text/html", mails(2))
            ' The file is attached as application/octet-stream and base64-encoded, so its encoded
            ' text appears in the raw message.
            Assert.Contains("application/octet-stream; name=", mails(3))
            Assert.Contains(Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("report body")), mails(3))
            Assert.Contains("boss@example.com", mails(3))
            Assert.Contains("b@example.com", mails(5))
        End Using
    End Sub

    ''' <summary>
    ''' No SmtpSink is open, so each send fails, and each failure becomes one database log message
    ''' rather than an exception.
    ''' </summary>
    <Fact>
    Public Sub AFailedSendIsLoggedNotThrown()
        Dim dir As String = Queues.NewFolder()
        Util.Notify("ops@example.com", "app@example.com", "s1", "b1", "app")
        Diagnostics.Notify("ops@example.com", "s2", "b2", "app")
        Dim logged As XElement() = Queues.Received(dir, "private$", "logit_db")
        Assert.Equal(2, logged.Length)
        Assert.Contains("Unable to send Notification email to ops@example.com", logged(0).Value)
    End Sub

    <Fact>
    Public Sub TheFailureMessageBodyIsBuiltFromSettings()
        ' The first three arguments are setting keys, resolved to the alert address, SMTP server
        ' and log file name; the reason text follows the log file name, then the customer and
        ' datashare lines.
        Dim body As String = Diagnostics.SMTPMessageBody("Common.AlertMailToAddress", "Common.CyvoniaSMTPServer", "Common.LogFileName", " (disk full)", "app", "1234", "7")
        Assert.Equal("admin@localhost" & vbCrLf & vbCrLf & "localhost" & vbCrLf & vbCrLf & "Reason: " & vbCrLf & vbCrLf & "cyvonia.log (disk full)" & vbCrLf & vbCrLf &
                     "Customer Number: 1234" & vbCrLf & "Datashare Number: 7" & vbCrLf, body)
    End Sub
End Class

Public Class JobFiles
    Inherits ConfiguredTest

    ''' <summary>
    ''' SampleJob builds one job row with type 1 and class 0, written as email and broadcast, plus
    ''' one list include and campaign 12, and leaves the sender email null.
    ''' </summary>
    Friend Shared Function SampleJob() As JobSetup
        Dim ds As New JobSetup
        Dim job As JobSetup.JobRow = ds.Job.NewJobRow
        job.JobType = 1
        job.JobClass = 0
        job.Dedup = True
        job.TestJob = False
        job.Subject = "Spring sale"
        job.SenderName = "Ann"
        ' The CRLF inside the postal address is dropped when the schedule file is written.
        job.SenderPostalAddress = "1 Main St" & vbCrLf & "Springfield"
        job.StartDateTime = #3/4/2026 2:07:09 PM#
        ds.Job.AddJobRow(job)
        ds.ListInclude.AddListIncludeRow("customers.lst")
        ds.Campaign.AddCampaignRow(12)
        Return ds
    End Function

    <Fact>
    Public Sub TheJobSetupDataSetSurvivesAnXmlRoundTrip()
        Dim job As JobSetup = SampleJob()
        Dim xml As New StringWriter
        ' WriteSchema puts the schema inline, so the copy reads its column types, including the
        ' date, from the XML itself.
        job.WriteXml(xml, XmlWriteMode.WriteSchema)
        Dim copy As New JobSetup
        copy.ReadXml(New StringReader(xml.ToString))
        Assert.Equal("Spring sale", copy.Job(0).Subject)
        Assert.Equal(#3/4/2026 2:07:09 PM#, copy.Job(0).StartDateTime)
        ' A column never set is still null after the round trip.
        Assert.True(copy.Job(0).IsSenderEmailNull)
        Assert.Equal("customers.lst", copy.ListInclude(0).list_include)
        Assert.Equal(12L, copy.Campaign(0).campaign)
    End Sub

    <Fact>
    Public Sub AScheduleFileHoldsTheJobsDirectives()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "jobs-" & Guid.NewGuid.ToString("N"))
        ' Given a folder path, CreateJobScheduleFile creates that folder and writes one bw*.in
        ' file into it.
        Assert.True(JobsSetupUtil.CreateJobScheduleFile(42, "ann", "1234", "7", SampleJob(), "WEB1", dir, "Blast", "http://web1/"))
        Dim lines As String() = File.ReadAllLines(Directory.GetFiles(dir, "bw*.in").Single)
        ' The first eleven lines come in fixed order, with the database names built from the
        ' padded numbers, for example customer 1234 as cust_00001234.
        Assert.Equal({"$job_kind email", "$job_class broadcast", "$service Blast", "$command schedule", "$customernumber 1234", "$docdir 00001234_0007",
                      "$customerdbname cust_00001234", "$datasharedbname data_00001234_0007", "$usernumber 42", "$username ann", "$from"}, lines.Take(11))
        ' The start time is split into a MM/dd/yyyy date and an hh:mm:ss tt time.
        Assert.Contains("$send_date 03/04/2026", lines)
        Assert.Contains("$send_time 02:07:09 PM", lines)
        Assert.Contains("$postal_address 1 Main StSpringfield", lines)
        Assert.Contains("$subject Spring sale", lines)
        ' A null sender email still yields its directive, with an empty value.
        Assert.Contains("$sender_email ", lines)
        Assert.Contains("$dedup", lines)
        ' The list name is written without its .lst extension.
        Assert.Contains("$list_include customers", lines)
        ' The host argument fills both the host and server_name lines, which come last, after the
        ' campaign and before the URL.
        Assert.Equal({"$campaign 12", "$host WEB1", "$server_name WEB1", "$server_url http://web1/"}, lines.Skip(lines.Length - 4))
    End Sub

    <Fact>
    Public Sub AJobWithoutItsTypeFailsWithALoggedError()
        Dim queue As String = Queues.NewFolder()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "jobs-" & Guid.NewGuid.ToString("N"))
        Dim job As New JobSetup
        job.Job.AddJobRow(job.Job.NewJobRow)
        ' A row without JobType makes ConvertToStrCollection fail, and the call returns False and
        ' logs instead of throwing.
        Assert.False(JobsSetupUtil.CreateJobScheduleFile(42, "ann", "1234", "7", job, "WEB1", dir, "Blast", "http://web1/"))
        ' The schedule file is still created, but left empty.
        Assert.Equal("", File.ReadAllText(Directory.GetFiles(dir).Single))
        ' The queue form fails in the same way and sends nothing to the jobs queue.
        Assert.False(JobsSetupUtil.QueueJobScheduleFile(42, "ann", "1234", "7", job, "WEB1", ".\private$\jobs", "Blast", "http://web1/"))
        Assert.Empty(Queues.Received(queue, "private$", "jobs"))
        ' Each of the two calls logs one message naming the padded customer and datashare numbers.
        Assert.Equal(2, Queues.Received(queue, "private$", "logit_db").Count(Function(m) m.Value.Contains("ConvertToStrCollection failed for customer: 00001234 Datashare: 0007")))
    End Sub
End Class

Public Class MergeTests
    Inherits ConfiguredTest

    Private Shared Function Row() As DataTable
        Dim t As New DataTable
        t.Columns.Add("Name")
        t.Columns.Add("City")
        t.Columns.Add("Phone")
        ' A DBNull field merges as empty text.
        t.Rows.Add("Zoë", "Oslo", DBNull.Value)
        Return t
    End Function

    Private Shared Function Dict() As StringDictionary
        Dim d As New StringDictionary
        d("Name") = "Zoë"
        d("NameFull") = "Zoë Berg"
        Return d
    End Function

    <Fact>
    Public Sub TableAndDictionaryFieldsAreMergedIntoTheHtml()
        Dim merger As New HTMLMerger
        ' `date0 is replaced by today's date as yyyyMMdd.
        Dim html As String = "<p>~Name of ~City ~Phone on `date0</p>"
        Assert.Equal("<p>Zoë of Oslo  on " & Now.ToString("yyyyMMdd") & "</p>", merger.MergeHTMLWithData(Row(), "UTF-8", html, "UTF-8", "~"))
        ' The extra us-ascii argument sets the output encoding, so ë, which us-ascii lacks, comes
        ' out as ?.
        Assert.Equal("<p>Zo? of Oslo </p>", merger.MergeHTMLWithData(Row(), "UTF-8", "<p>~Name of ~City ~Phone</p>", "UTF-8", "~", "us-ascii"))
        ' Dictionary keys are matched whatever their case, the longest first.
        Assert.Equal("Zoë Berg / Zoë", merger.MergeHTMLWithData(Dict(), "UTF-8", "~namefull / ~NAME", "UTF-8", "~"))
    End Sub

    <Fact>
    Public Sub FilesAreMergedIntoStringsAndFiles()
        Dim merger As New HTMLMerger
        Dim template As String = Path.GetTempFileName()
        Dim output As String = Path.GetTempFileName()
        File.WriteAllText(template, "Dear ~Name, `time4", Text.Encoding.GetEncoding("iso-8859-1"))
        Assert.StartsWith("Dear Zoë, ", merger.MergeHTMLWithData(template, "iso-8859-1", "~", Row(), "UTF-8"))
        Assert.StartsWith("Dear Zoë, ", merger.MergeHTMLWithData(template, "iso-8859-1", "~", Dict(), "UTF-8"))
        ' With an output path, the merge writes a file and returns True; without an output
        ' encoding it is read back as UTF-8.
        Assert.True(merger.MergeHTMLWithData(template, "iso-8859-1", Row(), "UTF-8", "~", output))
        Assert.StartsWith("Dear Zoë, ", File.ReadAllText(output, Text.Encoding.UTF8))
        ' The last argument sets the output file's encoding.
        Assert.True(merger.MergeHTMLWithData(template, "iso-8859-1", Dict(), "UTF-8", "~", output, "iso-8859-1"))
        Assert.StartsWith("Dear Zoë, ", File.ReadAllText(output, Text.Encoding.GetEncoding("iso-8859-1")))
        ' A missing template makes the file form return False and the string form return an empty
        ' string.
        Assert.False(merger.MergeHTMLWithData(template & ".missing", "iso-8859-1", Row(), "UTF-8", "~", output))
        Assert.Equal("", merger.MergeHTMLWithData(template & ".missing", "iso-8859-1", "~", Dict(), "UTF-8"))
    End Sub
End Class

Public Class SplListRequestTests
    Inherits ConfiguredTest

    <Fact>
    Public Sub TheRequestIsWrittenAsItsFieldsJoinedBySemicolons()
        Dim r As New SplListRequest With {.QFilePath = "/lists/a.csv", .QCustomerNo = "1234", .QUserID = "42", .QListDesc = "Spring"}
        ' Formatting the request joins its fields with semicolons, and the one left unset gives
        ' the empty third field.
        Assert.Equal("/lists/a.csv;1234;;42;Spring", String.Format("{0}", r))
    End Sub
End Class

' Builds a job-scheduling request from a JobSetup dataset and delivers it either as an MSMQ
' message or as a ".in" file in a customer's flash directory. ConvertToStrCollection is the shared
' core: it reads the first Job row and the child tables, emits one "$keyword value" directive per
' entry, and then forces every entry onto a single line. QueueJobScheduleFile joins those
' directives with CRLF into a message body, and both CreateJobScheduleFile overloads write them
' one per line into a new file. QueueTxFaxScheduleFile and QueueDynamicJobScheduleFile skip the
' directives and send the dataset's XML instead, routed by a pipe-delimited label that names a
' business object. Failures inside their Try blocks are logged as a BMException and reported to
' the caller as False.
Imports System.Messaging
Imports System.IO
Imports System.Collections.Specialized
Imports Cyvonia.Core.Config
Public Class JobsSetupUtil

#Region "Queue job jobscheduler file"

    ''' <summary>
    ''' Sends the job directives as the body of one recoverable MSMQ message. It returns True only
    ''' after Send completes. A False result means the failure was already logged here or inside
    ''' ConvertToStrCollection.
    ''' </summary>
    Public Shared Function QueueJobScheduleFile(ByVal nUserNumber As Integer, ByVal userLogin As String, ByVal customer As String, ByVal datashare As String, ByVal jobinfo As JobSetup, ByVal machName As String, ByVal queuePath As String, ByVal appName As String, ByVal serverURL As String, Optional ByVal priority As Integer = -1, Optional ByVal label As String = "") As Boolean

        Dim Msgqueue As MessageQueue = Nothing
        Dim msg As Message
        Dim i As Integer
        Dim sMessageData As String = ""

        Try
            ' A negative priority, including the default -1, means look up
            ' "Common.CreateIT.MessagePriority." plus the trimmed appName, falling back to
            ' MessagePriority.Normal. For appName " Blast " the key ends in ".Blast". A priority
            ' the caller passes is used as given.
            If priority < 0 Then
                priority = Config.Reader.GetInstance().GetSettingInt("Common.CreateIT.MessagePriority." & appName.Trim, True, Convert.ToInt32(MessagePriority.Normal))
            End If

            ' The ActiveXMessageFormatter is set on both the queue and the message. It serializes
            ' the string body in the form that COM-based MSMQ readers expect.
            Msgqueue = New MessageQueue
            Msgqueue.Path = queuePath
            Msgqueue.Formatter = New ActiveXMessageFormatter()

            msg = New Message()

            ' A blank or whitespace-only label is replaced by "bw<guid>.in". This is the same
            ' naming pattern the CreateJobScheduleFile overloads use for their files, so each
            ' generated label is unique.
            If label.Trim = "" Then
                msg.Label = "bw" & Guid.NewGuid().ToString & ".in"
            Else
                msg.Label = label
            End If
            ' Recoverable makes MSMQ store the message on disk, so it survives a restart of the
            ' queue manager before it is read.
            msg.Recoverable = True
            msg.Priority = CType(priority, MessagePriority)
            msg.Formatter = New ActiveXMessageFormatter()
            'creating the message data from the jobscheduler object
            Dim sMessageContents As StringCollection = ConvertToStrCollection(nUserNumber, userLogin, customer, datashare, jobinfo, machName, appName, serverURL)


            ' ConvertToStrCollection returns Nothing when it fails, after logging its own error;
            ' then nothing is sent.
            If Not IsNothing(sMessageContents) Then
                ' Every directive, including the last, is followed by CRLF. Two directives give
                ' "$job_kind email" CRLF "$job_class broadcast" CRLF. Because
                ' ConvertToStrCollection has already removed line breaks inside values, the reader
                ' can split on CRLF safely.
                For i = 0 To sMessageContents.Count - 1
                    sMessageData += sMessageContents(i) & vbCrLf
                Next
            Else
                Return False
            End If

            msg.Body = sMessageData

            'Sending message to  queue
            Msgqueue.Send(msg)

        Catch ex As Exception
            ' The log entry carries the user number, customer and datashare. The Finally below
            ' still runs after this Return, and after the Return False above, so the queue is
            ' closed on every path once it has been created.
            Dim err As BMException = New BMException(BMException.exType.LikelyBug, appName, ex.Message, ex.StackTrace, , nUserNumber, customer, datashare)
            err.Log()
            Return False
        Finally
            If Msgqueue IsNot Nothing Then
                Msgqueue.Close()
            End If
        End Try
        Return True

    End Function

    ''' <summary>
    ''' Writes the same directives that QueueJobScheduleFile sends, but as lines of a new file in
    ''' sFlashPathName, creating that directory if needed. Each of the three stages (directory, file
    ''' open, writing) logs its own error and returns False.
    ''' </summary>
    Public Shared Function CreateJobScheduleFile(ByVal nUserNumber As Integer, ByVal userLogin As String, ByVal customer As String, ByVal datashare As String, ByVal jobinfo As JobSetup, ByVal machName As String, ByVal sFlashPathName As String, ByVal appName As String, ByVal serverURL As String) As Boolean

        'one time file creation
        Dim i As Integer
        Dim sJs As String
        Dim sMessageContents As StringCollection
        Dim sw As StreamWriter
        Dim sCustNo As String
        Dim sDS As String
        Dim err As BMException

        'pads customer number to 8 digits
        sCustNo = customer.PadLeft(8, "0"c)
        sDS = datashare.PadLeft(4, "0"c)

        'Create Dir if it does not exist
        Try

            ' Directory.CreateDirectory also creates any missing parent directories. It does
            ' nothing if the directory appears between the check and the call.
            If Not Directory.Exists(sFlashPathName) Then
                Directory.CreateDirectory(sFlashPathName)
            End If
        Catch ex As Exception
            err = New BMException(BMException.exType.LikelyBug, appName, "CreateJobScheduleFile failed bcoz:" & ex.Message, ex.StackTrace, "", Nothing, "", "")
            err.Log()
            Return False
        End Try

        ' The file name is "bw<guid>.in", so concurrent calls never target the same file.
        ' NormalizePathName supplies the separator that the concatenation needs.
        sJs = NormalizePathName(sFlashPathName) & "bw" & Guid.NewGuid().ToString & ".in"

        Try
            ' File.OpenWrite creates the file. A StreamWriter built over a stream writes UTF-8
            ' without a byte-order mark, and each WriteLine ends the line with
            ' Environment.NewLine.
            sw = New StreamWriter(File.OpenWrite(sJs))
        Catch ex As Exception
            err = New BMException(BMException.exType.LikelyBug, appName, "CreateJobScheduleFile failed bcoz:" & ex.Message, ex.StackTrace, "", Nothing, "", "")
            err.Log()
            Return False
        End Try

        Try
            sMessageContents = ConvertToStrCollection(nUserNumber, userLogin, customer, datashare, jobinfo, machName, appName, serverURL)

            ' Nothing means the directives failed and were logged, as in the overload below.
            If Not IsNothing(sMessageContents) Then
                ' Each directive becomes one line of the file, in the order ConvertToStrCollection
                ' built them.
                For i = 0 To sMessageContents.Count - 1
                    sw.WriteLine(sMessageContents(i))
                Next
            Else
                Return False
            End If
        Catch ex As Exception
            err = New BMException(BMException.exType.LikelyBug, appName, "CreateJobScheduleFile failed bcoz:" & ex.Message, ex.StackTrace, "", Nothing, "", "")
            err.Log()
            Return False
        Finally
            ' This closes the writer and its underlying file on every path after a successful
            ' open, including the early Return False above. The open failure path returns before
            ' this Try, so sw is always assigned here.
            sw.Close()
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Same steps as the other overload, except the target directory is derived from configuration
    ''' and the customer and datashare numbers through the web server's MapPath. Only the directory,
    ''' file-open and write stages are inside Try blocks.
    ''' </summary>
    Public Shared Function CreateJobScheduleFile(ByVal nUserNumber As Integer, ByVal userLogin As String, ByVal customer As String, ByVal datashare As String, ByVal jobinfo As JobSetup, ByVal machName As String, ByVal appServer As System.Web.HttpServerUtility, ByVal appName As String, ByVal serverURL As String) As Boolean


        'pads customer number to 8 digits
        Dim sCustNo As String = customer.PadLeft(8, "0"c)
        Dim sDS As String = datashare.PadLeft(4, "0"c)
        Dim sJs As String
        Dim sFlashPathName As String
        Dim err As BMException

        'one time file creation
        Dim i As Integer = 0
        Dim sMessageContents As StringCollection
        Dim sw As StreamWriter

        ' For customer "1234" and datashare "7", this maps the virtual path
        ' <CustomerVirtualDirectory>/00001234_0007 followed by the DirFlash setting to a physical
        ' path.
        sFlashPathName = appServer.MapPath(Core.Config.Reader.GetInstance().GetSetting("BlastWizard.CustomerVirtualDirectory", True) & "/" & sCustNo & "_" & sDS & Core.Config.Reader.GetInstance().GetSetting("BlastWizard.DirFlash", True))

        'Create Dir if it does not exist
        Try
            If Not Directory.Exists(sFlashPathName) Then
                Directory.CreateDirectory(sFlashPathName)
            End If
        Catch ex As Exception
            err = New BMException(BMException.exType.LikelyBug, appName, "CreateJobScheduleFile failed bcoz:" & ex.Message, ex.StackTrace, "", Nothing, "", "")
            err.Log()
            Return False
        End Try

        ' The file is named as in the other overload, "bw<guid>.in" inside the mapped flash
        ' directory.
        sJs = NormalizePathName(sFlashPathName) & "bw" & Guid.NewGuid().ToString & ".in"

        Try
            sw = New StreamWriter(File.OpenWrite(sJs))
        Catch ex As Exception
            err = New BMException(BMException.exType.LikelyBug, appName, "CreateJobScheduleFile failed bcoz:" & ex.Message, ex.StackTrace, "", Nothing, "", "")
            err.Log()
            Return False
        End Try

        Try
            sMessageContents = ConvertToStrCollection(nUserNumber, userLogin, customer, datashare, jobinfo, machName, appName, serverURL)

            ' Writes one directive per line, in the order ConvertToStrCollection built them.
            For i = 0 To sMessageContents.Count - 1
                sw.WriteLine(sMessageContents(i))
            Next
        Catch ex As Exception
            err = New BMException(BMException.exType.LikelyBug, appName, "CreateJobScheduleFile failed bcoz:" & ex.Message, ex.StackTrace, "", Nothing, "", "")
            err.Log()
            Return False
        Finally
            ' This closes the file on every path once it has been opened. A failed open has
            ' already returned.
            sw.Close()
        End Try

        Return True

    End Function

#End Region

#Region "Queue TxFax"

    ''' <summary>
    ''' Unlike QueueJobScheduleFile, this sends the whole JobSetup dataset as XML and puts the
    ''' routing data in the label. It uses the same priority lookup and the same formatter and
    ''' recoverability settings.
    ''' </summary>
    Public Shared Function QueueTxFaxScheduleFile(ByVal nUserNumber As Integer, ByVal userLogin As String, ByVal customer As String, ByVal datashare As String, ByVal jobinfo As JobSetup, ByVal machName As String, ByVal queuePath As String, ByVal appName As String, serverURL As String, Optional ByVal priority As Integer = -1) As Boolean

        Dim sMsgLabel As String
        Dim sJobKeys As String
        Dim sBoName As String
        Dim Msgqueue As MessageQueue = Nothing
        Dim msg As Message

        Try
            If priority < 0 Then
                priority = Config.Reader.GetInstance().GetSettingInt("Common.CreateIT.MessagePriority." & appName.Trim, True, Convert.ToInt32(MessagePriority.Normal))
            End If
            'creating the common MSMQ  label Attributes
            sJobKeys = nUserNumber.ToString() & ";"
            sJobKeys &= userLogin & ";"
            sJobKeys &= machName & ";"
            sJobKeys &= appName & ";"
            sJobKeys &= serverURL

            'creating the MSMQ label for this job
            sBoName = Cyvonia.Core.Config.Reader.GetInstance().GetSetting("BusinessObjects.Spl.TxFax.BOName", False, "TxFax.TxFaxBO")
            ' With user 42, customer "1234" and datashare "7", the label is
            ' "TxFax.TxFaxBO|1234|7|42;" followed by login, machine, appName and serverURL,
            ' separated by semicolons. Customer and datashare appear unpadded here, unlike in the
            ' directives.
            sMsgLabel = sBoName & "|" & customer & "|" & datashare & "|" & sJobKeys

            Msgqueue = New MessageQueue
            Msgqueue.Path = queuePath
            Msgqueue.Formatter = New ActiveXMessageFormatter()
            msg = New Message()
            msg.Label = sMsgLabel
            msg.Recoverable = True
            msg.Priority = CType(priority, MessagePriority)
            msg.Formatter = New ActiveXMessageFormatter()
            ' GetXml renders every table of the JobSetup dataset, so the receiver gets the child
            ' rows (lists, fax documents, campaigns) as well as the Job row.
            msg.Body = jobinfo.GetXml()
            'Sending message to  queue
            Msgqueue.Send(msg)

        Catch ex As Exception
            ' Logged with the user, customer and datashare. The Finally closes the queue even
            ' though this returns early.
            Dim err As BMException = New BMException(BMException.exType.LikelyBug, appName, ex.Message, ex.StackTrace, , nUserNumber, customer, datashare)
            err.Log()
            Return False
        Finally
            If Msgqueue IsNot Nothing Then
                Msgqueue.Close()
            End If
        End Try
        Return True

    End Function

#End Region

#Region "Queue Dynamic Content"

    ''' <summary>
    ''' This is identical to QueueTxFaxScheduleFile except for the business-object setting that
    ''' heads the label. The body is again the dataset's XML, not the directive lines.
    ''' </summary>
    Public Shared Function QueueDynamicJobScheduleFile(ByVal nUserNumber As Integer, ByVal userLogin As String, ByVal customer As String, ByVal datashare As String, ByVal jobinfo As JobSetup, ByVal machName As String, ByVal queuePath As String, ByVal appName As String, serverURL As String, Optional ByVal priority As Integer = -1) As Boolean

        Dim sMsgLabel As String
        Dim sJobKeys As String
        Dim sBoName As String
        Dim Msgqueue As MessageQueue = Nothing
        Dim msg As Message

        Try
            If priority < 0 Then
                priority = Config.Reader.GetInstance().GetSettingInt("Common.CreateIT.MessagePriority." & appName.Trim, True, Convert.ToInt32(MessagePriority.Normal))
            End If
            'creating the common MSMQ  label Attributes
            sJobKeys = nUserNumber.ToString() & ";"
            sJobKeys &= userLogin & ";"
            sJobKeys &= machName & ";"
            sJobKeys &= appName & ";"
            sJobKeys &= serverURL

            'creating the MSMQ label for this job
            sBoName = Cyvonia.Core.Config.Reader.GetInstance().GetSetting("BusinessObjects.Spl.DCJobEngine.BOName", False, "DCJobEngine.DCJobBO")
            sMsgLabel = sBoName & "|" & customer & "|" & datashare & "|" & sJobKeys

            Msgqueue = New MessageQueue
            Msgqueue.Path = queuePath
            Msgqueue.Formatter = New ActiveXMessageFormatter()
            msg = New Message()
            msg.Label = sMsgLabel
            msg.Recoverable = True
            msg.Priority = CType(priority, MessagePriority)
            msg.Formatter = New ActiveXMessageFormatter()
            msg.Body = jobinfo.GetXml()
            'Sending message to  queue
            Msgqueue.Send(msg)

        Catch ex As Exception
            Dim err As BMException = New BMException(BMException.exType.LikelyBug, appName, ex.Message, ex.StackTrace, , nUserNumber, customer, datashare)
            err.Log()
            Return False
        Finally
            If Msgqueue IsNot Nothing Then
                Msgqueue.Close()
            End If
        End Try
        Return True

    End Function

#End Region

#Region "Private functions"
    ''' <summary>
    ''' Used by both CreateJobScheduleFile overloads before they append the generated file name.
    ''' </summary>
    Private Shared Function NormalizePathName(ByVal path As String) As String
        Dim p As String

        p = path

        ' Ensures a trailing directory separator so that a file name can be appended: "C:\jobs"
        ' becomes "C:\jobs\" on Windows, "/jobs" becomes "/jobs/" elsewhere. A path that already
        ' ends in the separator is returned unchanged.
        If Not p.EndsWith(IO.Path.DirectorySeparatorChar) Then
            p = p + IO.Path.DirectorySeparatorChar
        End If

        Return p
    End Function

    ''' <summary>
    ''' Nothing is passed straight through. CRLF pairs are replaced before lone CR and LF, so "A"
    ''' CRLF "B" becomes "A B" with one space rather than two.
    ''' </summary>
    Private Shared Function ToSingleLine(ByVal value As String) As String
        If value Is Nothing Then
            Return value
        End If

        Return value.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
    End Function

    ''' <summary>
    ''' Builds the ordered directive list from jobinfo.Job(0) and the child tables. Reading Job(0)
    ''' and padding customer and datashare happen before the Try, so an empty Job table or a null
    ''' customer throws to the caller, whose own Catch logs it. Failures inside the Try are logged
    ''' here and return Nothing.
    ''' </summary>
    Private Shared Function ConvertToStrCollection(ByVal nUserNumber As Integer, ByVal userLogin As String, ByVal customer As String, ByVal datashare As String, ByVal jobinfo As JobSetup, _
                                         ByVal machName As String, ByVal appName As String, ByVal serverURL As String) As StringCollection

        Dim sCustNo As String
        Dim sDS As String
        Dim sJsContents As StringCollection

        'used to get data from the input 
        Dim job As JobSetup.JobRow = jobinfo.Job(0)
        Dim eao1 As JobSetup.EmailAddOnsRow
        Dim camp1 As JobSetup.CampaignRow
        Dim FaxDoc As JobSetup.FaxDocsRow
        Dim li1 As JobSetup.ListIncludeRow
        Dim ls1 As JobSetup.ListSuppressRow
        Dim lbri1 As JobSetup.LibraryIncludeRow
        Dim lbrs1 As JobSetup.LibrarySuppressRow
        ' These start empty so that a JobType outside the four handled cases still yields a
        ' "$job_kind " line with no value.
        Dim sJobKind As String = ""
        Dim sJobClass As String = ""
        Dim s As String

        'pads customer number to 8 digits
        sCustNo = customer.PadLeft(8, "0"c)
        sDS = datashare.PadLeft(4, "0"c)

        sJsContents = New StringCollection

        Try
            'mapping the schedule job attributes
            Select Case job.JobType
                Case eJobType.Email
                    sJobKind = Core.Config.Reader.GetInstance().GetSetting("Common.JobKind.Email", True, "email")
                Case eJobType.Combo
                    sJobKind = Core.Config.Reader.GetInstance().GetSetting("Common.JobKind.Combo", True, "combo")
                Case eJobType.Fax
                    sJobKind = Core.Config.Reader.GetInstance().GetSetting("Common.JobKind.Fax", True, "fax")
                Case eJobType.Print
                    sJobKind = Core.Config.Reader.GetInstance().GetSetting("Common.JobKind.Print", True, "print")
            End Select

            ' The kind text comes from the "Common.JobKind.*" settings, with "email", "combo",
            ' "fax" or "print" as the defaults.
            sJsContents.Add("$job_kind " & sJobKind)

            ' Unlike the job kind, an unrecognised JobClass falls back to the broadcast setting,
            ' so "$job_class" always carries a value.
            Select Case job.JobClass
                Case eJobClass.Broadcast
                    sJobClass = Core.Config.Reader.GetInstance().GetSetting("Common.JobClass.Broadcast", True, "broadcast")
                Case eJobClass.Dynamic
                    sJobClass = Core.Config.Reader.GetInstance().GetSetting("Common.JobClass.Dynamic", True, "dynamic")
                Case eJobClass.Transactional
                    sJobClass = Core.Config.Reader.GetInstance().GetSetting("Common.JobClass.Transactional", True, "transactional")
                Case Else
                    sJobClass = Core.Config.Reader.GetInstance().GetSetting("Common.JobClass.Broadcast", True, "broadcast")
            End Select

            sJsContents.Add("$job_class " & sJobClass)

            sJsContents.Add("$service " & appName)

            ' "$servicepartner" is emitted only when the column is set. Most sender and metadata
            ' directives below are emitted even when their value is empty.
            If Not job.IsServicePartnerNull Then
                sJsContents.Add("$servicepartner " & job.ServicePartner)
            End If

            ' For customer "1234" and datashare "7", these lines read "$docdir 00001234_0007",
            ' "$customerdbname cust_00001234" and "$datasharedbname data_00001234_0007".
            ' "$customernumber" keeps the unpadded "1234".
            sJsContents.Add("$command schedule")
            sJsContents.Add("$customernumber " & customer)
            sJsContents.Add("$docdir " & sCustNo & "_" & sDS)
            sJsContents.Add("$customerdbname cust_" & sCustNo)
            sJsContents.Add("$datasharedbname data_" & sCustNo & "_" & sDS)
            sJsContents.Add("$usernumber " & CStr(nUserNumber))
            sJsContents.Add("$username " & userLogin)
            ' "$from" is always written with no value.
            sJsContents.Add("$from")

            ' The override columns take precedence as soon as either one is set, and each one is
            ' written as stored. The only date or time that is not set is omitted, and
            ' StartDateTime is then ignored entirely.
            If Not job.IsOverwriteStartDateNull Or Not job.IsOverwriteStartTimeNull Then
                If Not job.IsOverwriteStartDateNull Then
                    sJsContents.Add(String.Format("$send_date {0}", job.OverwriteStartDate))
                End If

                If Not job.IsOverwriteStartTimeNull Then
                    sJsContents.Add(String.Format("$send_time {0}", job.OverwriteStartTime))
                End If
            Else
                If Not job.IsStartDateTimeNull Then
                    ' These formats follow the current culture for the date separator and the
                    ' AM/PM designator. In an en-US culture, 14:05:09 becomes "$send_time 02:05:09
                    ' PM" and the date is written as month/day/four-digit year.
                    sJsContents.Add(String.Format("$send_date {0:MM/dd/yyyy}", job.StartDateTime))
                    sJsContents.Add(String.Format("$send_time {0:hh:mm:ss tt}", job.StartDateTime))
                End If
           End If
          
            ' A null expiration date still produces the directive, as "$expiration_date " with an
            ' empty value. The sender, PO, job-number and marketing fields below follow the same
            ' pattern.
            If job.IsJobExpirationDateTimeNull Then
                s = ""
            Else
                s = job.JobExpirationDateTime
            End If
            sJsContents.Add(String.Format("$expiration_date {0}", s))

            If job.IsSenderNameNull Then
                s = ""
            Else
                s = job.SenderName
            End If
            sJsContents.Add(String.Format("$sender_name {0}", s))

            If job.IsSenderTitleNull Then
                s = ""
            Else
                s = job.SenderTitle
            End If
            sJsContents.Add(String.Format("$sender_title {0}", s))

            If job.IsSenderCompanyNull Then
                s = ""
            Else
                s = job.SenderCompany
            End If
            sJsContents.Add(String.Format("$sender_company {0}", s))

            If job.IsSenderPhoneNull Then
                s = ""
            Else
                s = job.SenderPhone
            End If
            sJsContents.Add(String.Format("$sender_phone {0}", s))

            If job.IsSenderFaxNull Then
                s = ""
            Else
                s = job.SenderFax
            End If
            sJsContents.Add(String.Format("$sender_fax {0}", s))

            If job.IsSenderEmailNull Then
                s = ""
            Else
                s = job.SenderEmail
            End If
            sJsContents.Add(String.Format("$sender_email {0}", s))

            ' This flag line appears only when the column is non-null and True.
            If Not job.IsSenderPostalAddressAlreadyExistsNull Then
                If job.SenderPostalAddressAlreadyExists Then
                    sJsContents.Add("$postal_address_exists")
                End If
            End If

            If Not job.IsSenderPostalAddressNull Then

                If job.SenderPostalAddress <> "" Then
                    s = job.SenderPostalAddress
                    ' Removing CRLF joins the address lines with no space, so "Line1" CRLF "Line2"
                    ' becomes "Line1Line2". Any lone CR or LF left behind becomes a space in the
                    ' final ToSingleLine pass.
                    s = s.Replace(vbCrLf, "")
                    sJsContents.Add(String.Format("$postal_address {0}", s.Trim))
                End If
            End If

            If job.IsPONumberNull Then
                s = ""
            Else
                s = job.PONumber
            End If
            sJsContents.Add(String.Format("$po_number {0}", s))

            If job.IsCustomerJobNumberNull Then
                s = ""
            Else
                s = job.CustomerJobNumber
            End If
            sJsContents.Add(String.Format("$customers_job_number {0}", s))

            If job.IsPromotionCodeNull Then
                s = ""
            Else
                s = job.PromotionCode
            End If
            sJsContents.Add(String.Format("$promotion_code {0}", s))

            If job.IsProductNull Then
                s = ""
            Else
                s = job.Product
            End If
            sJsContents.Add(String.Format("$product {0}", s))

            If job.IsOfferNull Then
                s = ""
            Else
                s = job.Offer
            End If
            sJsContents.Add(String.Format("$offer {0}", s))

            If job.IsAudienceNull Then
                s = ""
            Else
                s = job.Audience
            End If
            sJsContents.Add(String.Format("$audience {0}", s))

            If job.IsCategoryNull Then
                s = ""
            Else
                s = job.Category
            End If
            sJsContents.Add(String.Format("$category {0}", s))

            ' The email bodies are referenced by file name without folder or extension, so
            ' "C:\docs\promo.htm" becomes "$email_html promo".
            If job.JobType = eJobType.Email Or job.JobType = eJobType.Combo Then
                If Not job.IsEmailTextDocNull Then
                    If job.EmailTextDoc <> "" Then
                        s = System.IO.Path.GetFileNameWithoutExtension(job.EmailTextDoc)
                        sJsContents.Add(String.Format("$email_text {0}", s))
                    End If
                End If

                If Not job.IsEmailHTMLDocNull Then
                    If job.EmailHTMLDoc <> "" Then
                        s = System.IO.Path.GetFileNameWithoutExtension(job.EmailHTMLDoc)
                        sJsContents.Add(String.Format("$email_html {0}", s))
                    End If
                End If

                If Not job.IsEmailAOLDocNull Then
                    If job.EmailAOLDoc <> "" Then
                        s = System.IO.Path.GetFileNameWithoutExtension(job.EmailAOLDoc)
                        sJsContents.Add(String.Format("$email_aol {0}", s))
                    End If
                End If

                If Not job.IsEmailAttachDocNull Then
                    If job.EmailAttachDoc <> "" Then
                        ' Unlike the bodies, the attachment keeps its extension, so "price.pdf"
                        ' stays "price.pdf".
                        s = System.IO.Path.GetFileName(job.EmailAttachDoc)
                        sJsContents.Add(String.Format("$email_attach {0}", s))
                    End If
                End If
            End If

            ' "$dc_issue_ro" is written only for dynamic email jobs, not combo jobs, and only when
            ' DCIssueRO is nonzero.
            If job.JobType = eJobType.Email And job.JobClass = eJobClass.Dynamic Then
                If job.DCIssueRO <> 0 Then
                    sJsContents.Add("$dc_issue_ro " & CStr(job.DCIssueRO))
                End If
            End If

            If job.JobType = eJobType.Fax Or job.JobType = eJobType.Combo Then
                If Not job.IsFaxCoverNull Then
                    If job.FaxCover <> "" Then
                        ' The cover is written exactly as stored, without stripping a path or
                        ' extension. Each FaxDocs row below is reduced to its bare file name.
                        sJsContents.Add(String.Format("$fax_cover {0}", job.FaxCover))
                    End If
                End If


                For Each FaxDoc In jobinfo.FaxDocs
                    s = System.IO.Path.GetFileNameWithoutExtension(FaxDoc.fax_doc)
                    sJsContents.Add(String.Format("$fax_attach {0}", s))
                Next

                If Not job.IsFaxHeaderNull Then
                    ' "$banner" is written whenever the header column is non-null, even if it is
                    ' empty.
                    sJsContents.Add(String.Format("$banner {0}", job.FaxHeader))
                End If
                If Not job.IsProofFaxNull Then
                    If job.ProofFax <> "" Then
                        sJsContents.Add(String.Format("$proof_fax {0}", job.ProofFax))
                    End If
                End If

            End If

            ' Every print column is written unconditionally, and "$return_label_exists" is always
            ' added for print jobs.
            If job.JobType = eJobType.Print Then
                sJsContents.Add(String.Format("$print_document {0}", job.PrintDocument))
                sJsContents.Add(String.Format("$print_format {0}", job.PrintFormat))
                sJsContents.Add(String.Format("$print_ink {0}", job.PrintInk))
                sJsContents.Add(String.Format("$print_paper_stock {0}", job.PrintPaperStock))
                sJsContents.Add(String.Format("$print_sides {0}", job.PrintSides))
                sJsContents.Add(String.Format("$print_postage {0}", job.PrintPostage))
                sJsContents.Add(String.Format("$print_destination {0}", job.PrintDestination))
                sJsContents.Add(String.Format("$return_label {0}", job.PrintReturnAddress))
                sJsContents.Add(String.Format("$return_label_exists"))
            End If

            ' The subject and the confirmation and reports addresses apply to every job type.
            ' Reply-to and proof addresses are limited to email and combo jobs.
            If job.IsSubjectNull Then
                s = ""
            Else
                s = job.Subject
            End If
            sJsContents.Add(String.Format("$subject {0}", s))

            If job.JobType = eJobType.Email Or job.JobType = eJobType.Combo Then
                If job.IsReplyToEmailNull Then
                    s = ""
                Else
                    s = job.ReplyToEmail
                End If
                sJsContents.Add(String.Format("$replyto {0}", s))
            End If

            If job.IsConfirmEmailNull Then
                s = ""
            Else
                s = job.ConfirmEmail
            End If
            sJsContents.Add(String.Format("$confirm_email {0}", s))

            If job.JobType = eJobType.Email Or job.JobType = eJobType.Combo Then
                If job.IsProofEmailNull Then
                    s = ""
                Else
                    s = job.ProofEmail
                End If
                sJsContents.Add(String.Format("$proof_email {0}", s))
            End If

            If job.IsReportsEmailNull Then
                s = ""
            Else
                s = job.ReportsEmail
            End If
            sJsContents.Add(String.Format("$reports_email {0}", s))

            ' "$combine_jobs 1" is written only when CombineJobs is True. In the null and False
            ' cases no directive is emitted.
            If job.IsCombineJobsNull Then
                s = "0"
            ElseIf job.CombineJobs Then
                s = "1"
                sJsContents.Add(String.Format("$combine_jobs {0}", s))
            Else
                s = "0"
            End If

            ' "$noconfirm" appears only when ConfirmationRequired is explicitly False. A null
            ' value leaves confirmation at the reader's default.
            If Not job.IsConfirmationRequiredNull Then
                If Not job.ConfirmationRequired Then
                    sJsContents.Add(String.Format("$noconfirm"))
                End If
            End If

            ' This applies to fax jobs only, not combo jobs. It defaults to 1, and only an
            ' explicit False gives "$txactivatenow 0".
            If job.JobType = eJobType.Fax Then
                s = "1"
                If job.IsTxActivateNowNull = False AndAlso job.TxActivateNow = False Then
                    s = "0"
                End If
                sJsContents.Add(String.Format("$txactivatenow {0}", s))
            End If

            ' For email and combo jobs, each feature flag is emitted only when it is True. Each
            ' verbiage line is emitted whenever its column is non-null, whether or not the
            ' matching flag is set.
            If job.JobType = eJobType.Email Or job.JobType = eJobType.Combo Then
                If Not job.IsUseForwardToFriendLinkNull Then
                    If job.UseForwardToFriendLink Then
                        sJsContents.Add("$addforwardlink")
                    End If
                End If
                If Not job.IsForwardToFriendHtmlVerbiageNull Then
                    sJsContents.Add(String.Format("$ftf_html_verbiage {0}", job.ForwardToFriendHtmlVerbiage))
                End If
                If Not job.IsForwardToFriendTextVerbiageNull Then
                    sJsContents.Add(String.Format("$ftf_text_verbiage {0}", job.ForwardToFriendTextVerbiage))
                End If

                If Not job.IsUseLinkTrackingNull Then
                    If job.UseLinkTracking Then
                        sJsContents.Add("$addsmartlinks")
                    End If
                End If
                If Not job.IsUseOpenTrackingNull Then
                    If job.UseOpenTracking Then
                        sJsContents.Add("$addopentrack")
                    End If
                End If
                If Not job.IsUseUnsubscribeLinkNull Then
                    If job.UseUnsubscribeLink Then
                        sJsContents.Add("$addremovelink")
                    End If
                End If
                If Not job.IsUnsubscribeHtmlVerbiageNull Then
                    sJsContents.Add(String.Format("$optout_html_verbiage {0}", job.UnsubscribeHtmlVerbiage))
                End If
                If Not job.IsUnsubscribeTextVerbiageNull Then
                    sJsContents.Add(String.Format("$optout_text_verbiage {0}", job.UnsubscribeTextVerbiage))
                End If
                If Not job.IsUseViewEmailLinkNull Then
                    If job.UseViewEmailLink Then
                        sJsContents.Add("$add_viewemail_link")
                    End If
                End If
                If Not job.IsViewEmailHtmlVerbiageNull Then
                    sJsContents.Add(String.Format("$viewemail_html_verbiage {0}", job.ViewEmailHtmlVerbiage))
                End If
                If Not job.IsViewEmailTextVerbiageNull Then
                    sJsContents.Add(String.Format("$viewemail_text_verbiage {0}", job.ViewEmailTextVerbiage))
                End If
                If Not job.IsUseGoogleAnalyticsNull Then
                    If job.UseGoogleAnalytics Then
                        sJsContents.Add("$add_google_analytics")
                    End If
                End If
                If Not job.IsGoogleAnalyticsDomainsNull Then
                    sJsContents.Add(String.Format("$google_analytics_domains {0}", job.GoogleAnalyticsDomains))
                End If
            End If

            ' Exactly one of "$dedup" or "$no_dedup" is always present.
            If job.Dedup = True Then
                sJsContents.Add("$dedup")
            Else
                sJsContents.Add("$no_dedup")
            End If

            If job.TestJob = True Then
                sJsContents.Add("$testjob")
            End If

            ' Null and True both give "$delayed_retries_enabled 1", and only an explicit False
            ' gives 0.
            If job.IsDelayedRetryEnabledNull Then
                s = "1"
            ElseIf job.IsDelayedRetryEnabledNull = False AndAlso job.DelayedRetryEnabled = False Then
                s = "0"
            ElseIf job.DelayedRetryEnabled = True Then
                s = "1"
            End If
            sJsContents.Add(String.Format("$delayed_retries_enabled {0}", s))


            ' List and library references are written as bare file names. They appear in this
            ' order: list includes, library includes, list suppressions, then library
            ' suppressions.
            For Each li1 In jobinfo.ListInclude
                s = System.IO.Path.GetFileNameWithoutExtension(li1.list_include)
                sJsContents.Add("$list_include " & s)
            Next


            For Each lbri1 In jobinfo.LibraryInclude
                s = System.IO.Path.GetFileNameWithoutExtension(lbri1.library_include)
                sJsContents.Add("$library_include " & s)
            Next

            For Each ls1 In jobinfo.ListSuppress
                s = System.IO.Path.GetFileNameWithoutExtension(ls1.list_suppress)
                sJsContents.Add("$list_suppress " & s)
            Next


            For Each lbrs1 In jobinfo.LibrarySuppress
                s = System.IO.Path.GetFileNameWithoutExtension(lbrs1.library_suppress)
                sJsContents.Add("$library_suppress " & s)
            Next

            If job.JobType = eJobType.Email Or job.JobType = eJobType.Combo Then
                For Each eao1 In jobinfo.EmailAddOns

                    ' Add-ons that are blank or whitespace-only are skipped. The others are
                    ' written untrimmed.
                    If eao1.email_add_on.Trim() <> "" Then
                        sJsContents.Add(String.Format("$email_add_ons {0}", eao1.email_add_on))
                    End If
                Next
            End If

            For Each camp1 In jobinfo.Campaign
                sJsContents.Add(String.Format("$campaign {0}", camp1.campaign))
            Next

            ' The machine name is written twice, as "$host" and as "$server_name".
            sJsContents.Add(String.Format("$host {0}", machName))
            sJsContents.Add(String.Format("$server_name {0}", machName))
            sJsContents.Add(String.Format("$server_url {0}", serverURL))

            ' Both delivery paths put one directive per line, so any line break left inside a
            ' value would split it. After this pass, a subject of "Hi" CRLF "There" becomes
            ' "$subject Hi There".
            For nLine As Integer = 0 To sJsContents.Count - 1
                sJsContents(nLine) = ToSingleLine(sJsContents(nLine))
            Next

            Return sJsContents


        Catch ex As System.Exception
            ' The log message uses the padded numbers, such as "00001234" and "0007". Returning
            ' Nothing is how callers learn that the directives could not be built.
            Dim err As BMException = New BMException(BMException.exType.LikelyBug, appName, "ConvertToStrCollection failed for customer: " & sCustNo & " Datashare: " & sDS & " bcoz:" & ex.Message, ex.StackTrace, "", Nothing, "", "")
            err.Log()
            Return Nothing
        End Try

    End Function

#End Region

End Class

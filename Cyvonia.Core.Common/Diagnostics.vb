Imports System.Messaging
Imports System.Net.Mail
Imports Cyvonia.Core.Config.Reader
Imports System.Web

''' ----------------------------------------------------------------------------------------
''' <class>
''' <name>Cyvonia.Core.Common.Diagnostics</name>
''' <date>9/22/2004</date>
''' <summary>
''' Places Cyvonia messages in a queue so they can be processed out of band in any
''' order.
''' </summary>
''' <usages>
'''    <CommonFunction>ErrInfo structure</CommonFunction>
''' </usages>
''' </class>
''' ----------------------------------------------------------------------------------------
Public Structure ErrorInfo
    Public host As String
    Public application As String
    Public originating_function As String
    Public error_number As String
    Public job_number As String
    Public user_number As String
    Public message_kind As String
    Public errSeverity As Short
    Public message As String
    Public extended_message As String

    ''' ----------------------------------------------------------------------------------------
    ''' <header>
    '''     <function>ErrInfo</function>
    '''     <date>10/10/2004</date>
    '''     <arglist>
    '''         <arg>
    '''             <name>hostname</name>
    '''             <value>name of the host reporting a condition.</value>
    '''         </arg>
    '''         <arg>
    '''             <name>AppName</name>
    '''             <value>name of the application reporting a condition</value>
    '''         </arg>
    '''     </arglist>
    '''     <guarantee>
    ''' Does not raise errors.  Provides a consistent way to report messages.
    '''         <errorfree>no errors raised</errorfree>
    '''     </guarantee>
    '''     <description>
    ''' Groups recurring parameters
    '''     </description>
    '''     <applicationLogic>
    '''     </applicationLogic>
    ''' </header>
    ''' ----------------------------------------------------------------------------------------
    Public Sub New(ByVal hostname As String, ByVal AppName As String, ByVal Source As String, ByVal Type As Integer, ByVal mesg As String, ByVal debuginfo As String, ByVal job_number As String, ByVal user_number As Integer)
        Me.host = hostname
        Me.application = AppName
        Me.originating_function = Source
        Me.error_number = Type
        Me.message = mesg
        Me.extended_message = debuginfo
        Me.job_number = job_number
        Me.user_number = user_number
    End Sub

    Public Sub New(ByVal hostname As String, ByVal AppName As String)
        Me.host = hostname
        Me.application = AppName
        Me.originating_function = String.Empty
        Me.error_number = String.Empty
        Me.message = String.Empty
        Me.extended_message = String.Empty
        Me.job_number = String.Empty
        Me.user_number = String.Empty
    End Sub
End Structure


Public Class Diagnostics
    ''' ----------------------------------------------------------------------------------------
    ''' <header>
    '''     <function>SendMessageToLogIT</function>
    '''     <date>9/22/2004</date>
    '''     <arglist>
    '''         <arg>
    '''             <name>errInfo</name>
    '''             <value>details of the condition being reported</value>
    '''         </arg>
    '''         <arg>
    '''             <name>bLogToDB</name>
    '''             <value>log to the database queue, otherwise to the file queue</value>
    '''             <default>True</default>
    '''         </arg>
    '''     </arglist>
    '''     <guarantee>
    ''' Does not raise errors.  
    '''         <errorfree>no errors raised</errorfree>
    '''     </guarantee>
    '''     <description>
    ''' Places Cyvonia messages in a queue so they can be processed out of band in any
    ''' order.
    '''     </description>
    ''' </header>
    ''' ----------------------------------------------------------------------------------------
    Public Shared Sub SendMessageToLogIT(ByVal errInfo As ErrorInfo, Optional ByVal bLogToDB As Boolean = True)

        Try
            If bLogToDB Then
                LogToDB(errInfo)
            Else
                LogToFile(errInfo)
            End If
        Catch exp As Exception
            '' If logging fails email address
            Dim mail As New SmtpClient(GetInstance().GetSetting("Common.CyvoniaSMTPServer", True))
            mail.Send(GetInstance().GetSetting("Common.AlertMailFromAddress", True), GetInstance().GetSetting("Common.AlertMailToAddress", True), _
                           "ALERT! Host: " & System.Net.Dns.GetHostName() & " Cyvonia.Core.Common.Diagnostics is unable to send messages for LogIT.", _
               "Diagnostics will not be available bcoz of Error: " & exp.Message & vbCrLf & "Source: " & exp.Source & vbCrLf & "StackTrace: " & exp.StackTrace & vbCrLf)
            Exit Sub
        End Try
    End Sub

    Private Shared Sub LogToFile(ByVal errInfo As ErrorInfo)
        Dim label As String
        Dim q As System.Messaging.MessageQueue = Nothing
        Dim msg As Message
        Dim body As String
        Try
            'get logging configuration
            q = New System.Messaging.MessageQueue(GetInstance().GetSetting("Common.LogITQueueName.File", False))
            label = "FILE=" & GetInstance().GetSetting("Common.LogFileName", False)

            body = System.Net.Dns.GetHostName() & ":" & errInfo.application & ":" & errInfo.originating_function & ":" & errInfo.error_number & _
                  ":" & errInfo.job_number & ":" & errInfo.user_number & ":" & errInfo.message_kind & ":" & CStr(errInfo.errSeverity) & ":" & errInfo.message & ":" & Now & ":" & errInfo.extended_message

            msg = New Message()
            msg.Formatter = New ActiveXMessageFormatter()
            msg.Body = body
            q.Send(msg, label)

        Catch exp As System.Exception
            Dim mail As New SmtpClient(GetInstance().GetSetting("Common.CyvoniaSMTPServer", True))
            mail.Send(GetInstance().GetSetting("Common.AlertMailFromAddress", True), GetInstance().GetSetting("Common.AlertMailToAddress", True), _
                "Diagnostics.LogToFile failed bcoz of :" & exp.Message, exp.StackTrace)
            Exit Sub
        Finally
            If Not q Is Nothing Then q.Close()
        End Try
    End Sub

    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then
            Return ""
        End If
        Return value.Replace("'", "''")
    End Function

    Private Shared Sub LogToDB(ByVal errInfo As ErrorInfo)
        Dim label As String
        Dim q As System.Messaging.MessageQueue = Nothing
        Dim msg As Message
        Dim body As String
        Try
            q = New System.Messaging.MessageQueue(GetInstance().GetSetting("Common.LogITQueueName.DB", False))
            label = "DB=" & GetInstance().GetSetting("Common.LogHostAndDBName", False)
            body = "insert into log (host,application,originating_function,error_number,job_number,"
            body &= "user_number,message_kind,severity,message,event_date_time,extended_message)"
            body &= " values ('" & System.Net.Dns.GetHostName() & "','" & SqlText(errInfo.application) & "','" & SqlText(errInfo.originating_function) & "'," & Val(errInfo.error_number) & _
                ",'" & SqlText(errInfo.job_number) & "'," & Val(errInfo.user_number) & ",'" & SqlText(errInfo.message_kind) & "'," & CStr(errInfo.errSeverity) & ",'" & SqlText(errInfo.message) & "',Now()," & _
                "'" & SqlText(errInfo.extended_message) & "')"

            Debug.WriteLine(body)

            msg = New Message()
            msg.Formatter = New ActiveXMessageFormatter()
            msg.Body = body
            q.Send(msg, label)
        Catch exp As System.Exception
            Dim mail As New SmtpClient(GetInstance().GetSetting("Common.CyvoniaSMTPServer", True))
            mail.Send(GetInstance().GetSetting("Common.AlertMailFromAddress", True), GetInstance().GetSetting("Common.AlertMailToAddress", True), _
                "Diagnostics.LogToDB failed bcoz of :" & exp.Message, exp.StackTrace)
            Exit Sub
        Finally
            If Not q Is Nothing Then q.Close()
        End Try
    End Sub


    ''' ----------------------------------------------------------------------------------------
    ''' <header>
    '''     <function>Notify</function>
    '''     <date>10/8/2004</date>
    '''     <arglist>
    '''         <arg>
    '''             <name>notifyEmail</name>
    '''             <value>email address of the notification recipient</value>
    '''         </arg>
    '''         <arg>
    '''             <name>msgSubject</name>
    '''             <value>subject for the email message</value>
    '''         </arg>
    '''         <arg>
    '''             <name>msgBody</name>
    '''             <value>content for the email message</value>
    '''         </arg>
    '''         <arg>
    '''             <name>appName</name>
    '''             <value>name of the application reporting a condition</value>
    '''         </arg>
    '''     </arglist>
    '''     <guarantee>
    ''' Does not raise errors.  
    '''         <errorfree>no errors raised</errorfree>
    '''     </guarantee>
    '''     <description>
    ''' Provides a consistent way to transmit notifications to system administration 
    ''' individuals and/or operations personnel.
    '''     </description>
    '''     <applicationLogic>
    ''' Provides a consistent way to transmit notifications to system administration 
    ''' individuals and/or operations personnel.
    '''     </applicationLogic>
    ''' </header>
    ''' ----------------------------------------------------------------------------------------
    Public Shared Sub Notify(ByVal notifyEmail As String, ByVal msgSubject As String, ByVal msgBody As String, ByVal appName As String)
        Try
            ' This is the recommended way by MS to send emails programmatically
            Notify(notifyEmail, msgSubject, msgBody, "", False, appName)
        Catch exp As Exception
            Dim b As New BMException(BMException.exType.CriticalServerError, _
                                    appName, _
                                    "Unable to send Notification email to " & notifyEmail & vbCrLf & _
                                       "with content " & msgBody & "bcoz: " & exp.Message, _
                                    exp.StackTrace, "", 0, "", "")

            b.Log()
            Exit Sub
        End Try
    End Sub


    ''' ----------------------------------------------------------------------------------------
    ''' <header>
    '''     <function>Notify</function>
    '''     <date>12/8/2004</date>
    '''     <arglist>
    '''         <arg>
    '''             <name>notifyEmail</name>
    '''             <value>email address of the notification recipient</value>
    '''         </arg>
    '''         <arg>
    '''             <name>msgSubject</name>
    '''             <value>subject for the email message</value>
    '''         </arg>
    '''         <arg>
    '''             <name>msgBody</name>
    '''             <value>content for the email message</value>
    '''         </arg>
    '''         <arg>
    '''             <name>msgBodyEncoding</name>
    '''             <value>encoding of msgBody</value>
    '''         </arg>
    '''         <arg>
    '''             <name>isMsgBodyHtml</name>
    '''             <value>Is the msgBody html</value>
    '''         </arg>
    '''         <arg>
    '''             <name>appName</name>
    '''             <value>name of the application reporting a condition</value>
    '''         </arg>
    '''     </arglist>
    '''     <guarantee>
    ''' Does not raise errors.  
    '''         <errorfree>no errors raised</errorfree>
    '''     </guarantee>
    '''     <description>
    ''' Provides a consistent way to transmit notifications to system administration 
    ''' individuals and/or operations personnel.
    '''     </description>
    '''     <applicationLogic>
    ''' Provides a consistent way to transmit notifications to system administration 
    ''' individuals and/or operations personnel.
    '''     </applicationLogic>
    ''' </header>
    ''' ----------------------------------------------------------------------------------------
    Public Shared Sub Notify(ByVal notifyEmail As String, ByVal msgSubject As String, ByVal msgBody As String, ByVal msgBodyEncoding As String, ByVal isMsgBodyHtml As Boolean, ByVal appName As String)
        Dim mail As SmtpClient = Nothing
        Dim emailFrom As MailAddress
        Dim mailmsg As MailMessage = Nothing
        Dim emailTo As MailAddress
        Try
            ' This is the recommended way by MS to send emails programmatically
            emailFrom = New MailAddress(GetInstance().GetSetting("Common.AlertMailFromAddress", True))
            emailTo = New MailAddress(notifyEmail)
            mailmsg = New MailMessage(emailFrom, emailTo)
            mail = New SmtpClient(GetInstance().GetSetting("Common.CyvoniaSMTPServer", True))
            mailmsg.Subject = msgSubject
            mailmsg.Body = msgBody
            If Not msgBodyEncoding.Equals("") Then
                mailmsg.BodyEncoding = System.Text.Encoding.GetEncoding(msgBodyEncoding)
            End If
            mailmsg.IsBodyHtml = isMsgBodyHtml
            mail.Send(mailmsg)
        Catch exp As Exception
            Dim b As New BMException(BMException.exType.CriticalServerError, _
                                    appName, _
                                    "Unable to send Notification email to " & notifyEmail & vbCrLf & _
                                       "with content " & msgBody & "bcoz: " & exp.Message, _
                                    exp.StackTrace, "", 0, "", "")

            b.Log()
            Exit Sub
        Finally
            If Not mailmsg Is Nothing Then mailmsg.Dispose()
            If Not mail Is Nothing Then mail.Dispose()
        End Try
    End Sub


    ''' ----------------------------------------------------------------------------------------
    ''' <header>
    '''     <function>Notify</function>
    '''     <date>8/12/2005</date>
    '''     <arglist>
    '''         <arg>
    '''             <name>emailFrom</name>
    '''             <value>email address of the notification sender</value>
    '''         </arg>
    '''         <arg>
    '''             <name>emailTo</name>
    '''             <value>email address of the notification recipient(s). More than one email address can be separated by semicolon (;)</value>
    '''         </arg>
    '''         <arg>
    '''             <name>msgSubject</name>
    '''             <value>subject for the email message</value>
    '''         </arg>
    '''         <arg>
    '''             <name>msgBody</name>
    '''             <value>content for the email message</value>
    '''         </arg>
    '''         <arg>
    '''             <name>appName</name>
    '''             <value>name of the application reporting a condition</value>
    '''         </arg>
    '''         <arg>
    '''             <name>attachmentFilePath</name>
    '''             <value>path to attachment file</value>
    '''         </arg>
    '''     </arglist>
    '''     <guarantee>
    ''' Does not raise errors.  
    '''         <errorfree>no errors raised</errorfree>
    '''     </guarantee>
    '''     <description>
    ''' Provides a consistent way to transmit notifications to system administration 
    ''' individuals and/or operations personnel.
    '''     </description>
    '''     <applicationLogic>
    ''' Provides a consistent way to transmit notifications to system administration 
    ''' individuals and/or operations personnel.
    '''     </applicationLogic>
    ''' </header>
    ''' ----------------------------------------------------------------------------------------
    Public Shared Sub Notify(ByVal emailFrom As String, _
                             ByVal emailTo As String, _
                             ByVal msgSubject As String, _
                             ByVal msgBody As String, _
                             ByVal appName As String, _
                             ByVal attachmentFilePath As String)
        Try
            ' This is the recommended way by MS to send emails programmatically
            Notify(emailFrom, emailTo, msgSubject, msgBody, "", False, appName, attachmentFilePath)
        Catch exp As Exception
            Dim b As New BMException(BMException.exType.CriticalServerError, _
                                    appName, _
                                    "Unable to send Notification email to " & emailTo & vbCrLf & _
                                       "with content " & msgBody & "bcoz: " & exp.Message, _
                                    exp.StackTrace, "", 0, "", "")
            b.Log()
            Exit Sub
        End Try
    End Sub


    ''' ----------------------------------------------------------------------------------------
    ''' <header>
    '''     <function>Notify</function>
    '''     <date>8/12/2005</date>
    '''     <arglist>
    '''         <arg>
    '''             <name>emailFrom</name>
    '''             <value>email address of the notification sender</value>
    '''         </arg>
    '''         <arg>
    '''             <name>emailTo</name>
    '''             <value>email address of the notification recipient(s). More than one email address can be separated by semicolon (;)</value>
    '''         </arg>
    '''         <arg>
    '''             <name>msgSubject</name>
    '''             <value>subject for the email message</value>
    '''         </arg>
    '''         <arg>
    '''             <name>msgBody</name>
    '''             <value>content for the email message</value>
    '''         </arg>
    '''         <arg>
    '''             <name>msgBodyEncoding</name>
    '''             <value>encoding of msgBody</value>
    '''         </arg>
    '''         <arg>
    '''             <name>isMsgBodyHtml</name>
    '''             <value>Is the msgBody html</value>
    '''         </arg>
    '''         <arg>
    '''             <name>appName</name>
    '''             <value>name of the application reporting a condition</value>
    '''         </arg>
    '''         <arg>
    '''             <name>attachmentFilePath</name>
    '''             <value>path to attachment file</value>
    '''         </arg>
    '''     </arglist>
    '''     <guarantee>
    ''' Does not raise errors.  
    '''         <errorfree>no errors raised</errorfree>
    '''     </guarantee>
    '''     <description>
    ''' Provides a consistent way to transmit notifications to system administration 
    ''' individuals and/or operations personnel.
    '''     </description>
    '''     <applicationLogic>
    ''' Provides a consistent way to transmit notifications to system administration 
    ''' individuals and/or operations personnel.
    '''     </applicationLogic>
    ''' </header>
    ''' ----------------------------------------------------------------------------------------
    Public Shared Sub Notify(ByVal emailFrom As String, _
                             ByVal emailTo As String, _
                             ByVal msgSubject As String, _
                             ByVal msgBody As String, _
                             ByVal msgBodyEncoding As String, _
                             ByVal isMsgBodyHtml As Boolean, _
                             ByVal appName As String, _
                             ByVal attachmentFilePath As String)
        Dim mail As SmtpClient = Nothing
        Dim emailFromAddress As MailAddress
        Dim mailmsg As MailMessage = Nothing
        Dim attachment As Attachment

        Try
            ' This is the recommended way by MS to send emails programmatically
            emailFromAddress = New MailAddress(emailFrom)
            mailmsg = New MailMessage()
            mailmsg.From = emailFromAddress
            mailmsg.To.Add(emailTo.Replace(";", ","))
            mail = New SmtpClient(GetInstance().GetSetting("Common.CyvoniaSMTPServer", True))
            mailmsg.Subject = msgSubject
            mailmsg.Body = msgBody
            If Not msgBodyEncoding.Equals("") Then
                mailmsg.BodyEncoding = System.Text.Encoding.GetEncoding(msgBodyEncoding)
            End If
            mailmsg.IsBodyHtml = isMsgBodyHtml

            'Add attachment if any
            If Not (attachmentFilePath.Trim() = "") Then
                attachment = New Attachment(attachmentFilePath, "application/octet-stream")
                mailmsg.Attachments.Add(attachment)
            End If
            mail.Send(mailmsg)

        Catch exp As Exception
            Dim b As New BMException(BMException.exType.CriticalServerError, _
                                    appName, _
                                    "Unable to send Notification email to " & emailTo & vbCrLf & _
                                       "with content " & msgBody & "bcoz: " & exp.Message, _
                                    exp.StackTrace, "", 0, "", "")

            b.Log()
            Exit Sub
        Finally
            ' Disposing the message closes its attachment file.
            If Not mailmsg Is Nothing Then mailmsg.Dispose()
            If Not mail Is Nothing Then mail.Dispose()
        End Try
    End Sub


    ''' ----------------------------------------------------------------------------------------
    ''' <header>
    '''     <function>Notify</function>
    '''     <date>6/1/2005</date>
    '''     <arglist>
    '''         <arg>
    '''             <name>emailFrom</name>
    '''             <value>email address of the notification sender</value>
    '''         </arg>
    '''         <arg>
    '''             <name>emailToSeparatedByComma</name>
    '''             <value>email address of the notification recipient(s). More than one email address can be separated by comma (,)</value>
    '''         </arg>
    '''         <arg>
    '''             <name>msgSubject</name>
    '''             <value>subject for the email message</value>
    '''         </arg>
    '''         <arg>
    '''             <name>msgBody</name>
    '''             <value>content for the email message</value>
    '''         </arg>
    '''         <arg>
    '''             <name>appName</name>
    '''             <value>name of the application reporting a condition</value>
    '''         </arg>
    '''     </arglist>
    '''     <guarantee>
    ''' Does not raise errors.  
    '''         <errorfree>no errors raised</errorfree>
    '''     </guarantee>
    '''     <description>
    ''' Provides a consistent way to transmit notifications to system administration 
    ''' individuals and/or operations personnel.
    '''     </description>
    '''     <applicationLogic>
    ''' Provides a consistent way to transmit notifications to system administration 
    ''' individuals and/or operations personnel.
    '''     </applicationLogic>
    ''' </header>
    ''' ----------------------------------------------------------------------------------------
    Public Shared Sub Notify(ByVal emailFrom As String, ByVal emailToSeparatedByComma As String, ByVal msgSubject As String, ByVal msgBody As String, ByVal appName As String)
        Try
            ' This is the recommended way by MS to send emails programmatically
            Using mailmsg As New MailMessage(emailFrom, emailToSeparatedByComma, msgSubject, msgBody), _
                    mail As New SmtpClient(GetInstance().GetSetting("Common.CyvoniaSMTPServer", True))
                mail.Send(mailmsg)
            End Using

        Catch exp As Exception
            Dim b As New BMException(BMException.exType.CriticalServerError, _
                                    appName, _
                                    "Unable to send Notification email to " & emailToSeparatedByComma & vbCrLf & _
                                       "with content " & msgBody & "bcoz: " & exp.Message, _
                                    exp.StackTrace, "", 0, "", "")

            b.Log()
            Exit Sub
        End Try
    End Sub


    ''' ----------------------------------------------------------------------------------------
    ''' <header>
    '''     <function>SMTPMessageBody</function>
    '''     <date>9/13/2006</date>
    '''     <arglist>
    '''         <arg>
    '''             <name>Addressing</name>
    '''             <value>Appropriate addressing</value>
    '''         </arg>
    '''         <arg>
    '''             <name>Failure</name>
    '''             <value>Error severity</value>
    '''         </arg>
    '''         <arg>
    '''             <name>Reason</name>
    '''             <value>Description</value>
    '''         </arg>
    '''         <arg>
    '''             <name>TextInfo</name>
    '''             <value>Extra GUI textboxes</value>
    '''             <default>nothing</default>
    '''         </arg>
    '''         <arg>
    '''             <name>appName</name>
    '''             <value>app the message comes from (required for exception handling)</value>
    '''         </arg>
    '''     </arglist>
    '''     <guarantee>
    ''' Does not raise errors.
    '''         <errorfree>no errors raised</errorfree>
    '''     </guarantee>
    '''     <description>
    ''' Places consistent message for user
    '''     </description>
    '''     <applicationLogic>
    ''' Aside for the textboxes no parsing required.
    '''     </applicationLogic>
    '''     <sqlTableUsageList>
    ''' No tables were used.
    '''     </sqlTableUsageList>
    ''' </header>
    ''' ----------------------------------------------------------------------------------------
    Public Shared Function SMTPMessageBody(ByVal Addressing As String, ByVal Failure As String, _
            ByVal Reason As String, ByVal TextInfo As String, ByVal appName As String, _
            Optional ByVal Customer As String = "", Optional ByVal Datashare As String = "") As String
        Dim e As BMException
        Dim sMessage As String
        Try
            sMessage = GetInstance().GetSetting(Addressing, True) & vbCrLf & vbCrLf
            sMessage += GetInstance().GetSetting(Failure, True) & vbCrLf & vbCrLf
            sMessage += "Reason: " & vbCrLf & vbCrLf
            sMessage += GetInstance().GetSetting(Reason, True) & TextInfo & vbCrLf & vbCrLf
            sMessage += "Customer Number: " & Customer & vbCrLf
            sMessage += "Datashare Number: " & Datashare & vbCrLf
            Return sMessage
        Catch exp As Exception
            e = New BMException(BMException.exType.LikelyBug, appName, _
                   exp.Message, exp.StackTrace, _
                   "", 0, Customer, Datashare)
            e.Log()
            Return ""
        End Try
    End Function

End Class

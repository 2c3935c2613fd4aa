Imports System.Text.RegularExpressions
Imports System.Net.Sockets

Imports Cyvonia.Core.Config

''' <summary>
''' Validates an address in layers: basic syntax, user part characters, domain labels, and a TLD
''' looked up in two lists loaded from files at construction. Optional per-provider user name
''' patterns from settings come last.
''' </summary>
Public Class EmailValidator

    Private m_bInitialized As Boolean

    ' Collections that hold Top Level Domains.
    Private strColTLD As Collections.Specialized.StringCollection
    ''' <summary>
    ''' Both lists hold lowercased lines from the configured files, and lookups lowercase the
    ''' candidate, so matching ignores case. They stay Nothing if loading fails or never runs.
    ''' </summary>
    Private strColCCTLD As Collections.Specialized.StringCollection

    ''' <summary>
    ''' Serves only as the lock object for loading the TLD lists.
    ''' </summary>
    Private MXRecordCache As Hashtable


    Private Const ConfigCoxnMaxWaitTimeInSecs As String = "ListHygiene.Coxn.MaxWaitTimeInSecs"
    Private Const MyName As String = "ListHygiene"
    Private mySynchObject As New String("dummySynchronizationObject")

    ''' <summary>
    ''' Body of a regex character class; a label containing any one of these fails. The period is in
    ''' the set, but callers split on periods first, so it never matches a label.
    ''' </summary>
    Private Const invalidEmailCharacters = "\[\]\(\)\\.<>@,;: "

    Public Function IsValidSyntax(ByVal emailAddress As String) As EValidationStatus
        Try
            Dim ISPDomainsList As String
            If emailAddress Is Nothing OrElse emailAddress = "" Then
                Return EValidationStatus.InvalidSyntax
            End If

            ' Guarantees exactly one @ with at least one character on each side, so the split below
            ' gives the user part and the whole domain part.
            If Not Regex.IsMatch(emailAddress, "^([^@]+)@([^@]+)$") Then
                ' Ensure nothing weired is happening 
                Return EValidationStatus.InvalidSyntax
            End If

            Dim emailParts() As String = emailAddress.Split(New Char() {"@"c})
            If Not IsUserSyntaxValid(emailParts(0)) Then
                Return EValidationStatus.InvalidSyntax
            End If

            If Not IsDomainSyntaxValid(emailParts(1)) Then
                Return EValidationStatus.InvalidSyntax
            End If

            ' OK We know the Syntax of the email user/domain part is valid as listed in rfc821.

            ' Now do the ISP specific syntax validation checks.
            Dim smtpCases As EValidationStatus
            ' Stays Valid when provider checks are disabled or the domain is not one of the listed
            ' providers.
            smtpCases = EValidationStatus.Valid


            ' CURRENTLY THE ISP SPECIFIC VALIDATIONS ARE BEING PERFORMED FROM THE MESSAGE BROKER.
            ' THAT IS GOOD; PERHAPS WE SHOULD CONSOLIDATE ALL ISP SPECIFIC VALIDATIONS AT ONE STEP;
            If CBool(Config.Reader.GetInstance.GetSetting("ListHygiene.ISPSpecificValidation.Enabled", True)) = True Then

                ' IndexOf must return more than 0, so the prepended "&" lets a provider at the
                ' very start of the list count. For example, "yahoo.com&aol.com" becomes
                ' "&yahoo.com&aol.com" and yahoo.com is found at 1. This lookup is case-sensitive,
                ' unlike the domain comparison.
                ISPDomainsList = "&" & Config.Reader.GetInstance.GetSetting("ListHygiene.ISPSpecificValidation.DomainsList", True)

                ' Check for Yahoo mail
                If String.Compare(emailParts(1), "yahoo.com", True) = 0 And ISPDomainsList.IndexOf("yahoo.com") > 0 Then
                    smtpCases = IsValidYahooUserName(emailParts(0), Config.Reader.GetInstance)

                ElseIf String.Compare(emailParts(1), "hotmail.com", True) = 0 And ISPDomainsList.IndexOf("hotmail.com") > 0 Then
                    smtpCases = IsValidHotmailUserName(emailParts(0), Config.Reader.GetInstance)

                ElseIf String.Compare(emailParts(1), "aol.com", True) = 0 And ISPDomainsList.IndexOf("aol.com") > 0 Then
                    smtpCases = IsValidAOLUserName(emailParts(0), Config.Reader.GetInstance)

                ElseIf String.Compare(emailParts(1), "earthlink.net", True) = 0 And ISPDomainsList.IndexOf("earthlink.net") > 0 Then
                    smtpCases = IsValidEarthLinkUserName(emailParts(0), Config.Reader.GetInstance)

                ElseIf String.Compare(emailParts(1), "msn.com", True) = 0 And ISPDomainsList.IndexOf("msn.com") > 0 Then
                    smtpCases = IsValidMSNUserName(emailParts(0), Config.Reader.GetInstance)
                End If

                ' Implement more cases if required
            End If

            Return smtpCases

        Catch bmEx As BMException
            ' RE: Not sure if we want this throw or not
            ' Wait until you have to handle the exception to see if rethrowing is a good idea
            ' Perhaps you do; but check the ramifications of rethrow first.
            IsValidSyntax = EValidationStatus.MaybeValid
            ' Helper failures arrive here as BMException and go on to the caller; other exception
            ' types are not caught.
            Throw bmEx
        End Try
    End Function

    ''' <summary>
    ''' Returns "" when there is no @ with text on both sides. For "a@b@c" this gives "a", and
    ''' GetDomainPart gives "b".
    ''' </summary>
    Public Function GetUserPart(ByVal emailAddress As String) As String
        If Not Regex.IsMatch(emailAddress, "^(.+)@(.+)$") Then
            Return ""
        End If
        Dim emailParts() As String = emailAddress.Split(New Char() {"@"c})
        Return emailParts(0)
    End Function

    Public Function GetDomainPart(ByVal emailAddress As String) As String
        If Not Regex.IsMatch(emailAddress, "^(.+)@(.+)$") Then
            Return ""
        End If
        Dim emailParts() As String = emailAddress.Split(New Char() {"@"c})
        Return emailParts(1)
    End Function

    Private Function IsUserSyntaxValid(ByVal userPart As String) As Boolean
        Try

            Dim sEx As String

            ' See if we have a qoute block covering the user part.
            Dim userLen As Integer
            userLen = Len(userPart)
            ' A user part that starts and ends with a double quote is accepted with no further
            ' character checks.
            If InStr(userPart, ControlChars.Quote) = 1 And (InStrRev(userPart, ControlChars.Quote) = userLen) Then
                Return True ' The part is qouted
            End If

            ' First check that the user part does not contain any of the invalidEmailCharacters.
            ' (Except comma which is handled later)
            ' The concerted effort below reflects in the sEx regex statement which is different from
            ' the indvidual IsValid*UserName regexes.
            sEx = "[" & invalidEmailCharacters & "]"

            ' Now we have to see if the user part has any bogus periods
            ' Ideally we should not have consequetive periods. So what we do is split the user part
            ' on periods and check each element of the user part (which we now have as a user part array
            ' of elements placed between period strings) to be a valid syntax part by itself.

            Dim userPartArr() As String
            userPartArr = userPart.Split(New Char() {"."c})

            For i As Integer = 0 To userPartArr.Length - 1 ' Btw for something which is qouted in the user part the use has to define the User Name checking routine!!
                ' An empty label comes from a leading, trailing or doubled period.
                If userPartArr(i) = "" Then
                    Return False
                End If
                ' One bad character in any period-separated label rejects the whole user part.
                If Regex.IsMatch(userPartArr(i), sEx) Then
                    Return False
                End If
            Next

            Return True
        Catch ex As Exception
            ' Wrapped so the BMException handler in IsValidSyntax sees the failure.
            Throw New BMException(BMException.exType.LikelyBug, MyName, "IsUserSyntaxValid failed", userPart, "", 0, "", "")
        End Try
    End Function

    Private Function IsDomainSyntaxValid(ByVal domainPart As String) As Boolean
        Try

            Dim sEx, sX As String
            Dim Parts() As String = Split(domainPart, ".")
            ' Index of the last label, which is treated as the TLD.
            Dim n As Integer = UBound(Parts)

            ' See if the domainPart is a numeric IP address
            ' First check if it is a numeric IP address. If yes then check that all the four parts 
            ' of the IP address are in range. If yes, then return True else return False.
            sX = "^\[(\d{1,3})\.(\d{1,3})\.(\d{1,3})\.(\d{1,3})\]$"
            If Regex.IsMatch(domainPart, sX) Then
                For i As Integer = 0 To Parts.Length - 1
                    If Val(Parts(i).TrimStart("["c)) > 255 Or Val(Parts(i).TrimStart("["c)) < 0 Then
                        Return False
                    End If
                Next
                Return True
            End If

            sEx = "[" & invalidEmailCharacters & "]"

            For i As Integer = 0 To Parts.Length - 1
                ' Empty labels come from leading, trailing or doubled periods, e.g. "mail..com".
                If Parts(i) = "" Then
                    Return False  ' Reject empty parts in domain name
                End If

                If Regex.IsMatch(Parts(i), sEx) Then
                    Return False
                End If
            Next


            ' Now what ever we have in Parts(n), that has to be in the global collection of TLDs
            ' First check if the TLD is of 2 or more characters
            If Not Regex.IsMatch(Parts(n), "[A-Za-z]{2,}") Then
                ' The pattern is not anchored, so it only requires two consecutive ASCII letters
                ' somewhere in the last label; the list lookup below decides the rest.
                Return False
            End If

            ' Yes we know that TLD contains letters from the english alphabet. 
            ' Now check if it is in the collection of global colletion of TLDs
            If Not strColTLD.Contains(Parts(n).ToLower) Then
                ' TLD Not found in the collection of TLDs
                ' Not !! Check if this TLD is a country code TLD

                If Not strColCCTLD.Contains(Parts(n).ToLower) Then
                    ' A TLD is rejected only when it is in neither list.
                    Return False
                End If
            End If

            Return True
        Catch ex As Exception
            ' Also reached when the TLD lists were never loaded, since strColTLD is then Nothing;
            ' every domain check then fails with this exception.
            Throw New BMException(BMException.exType.OperationFailed, MyName, "IsDomainSyntaxValid Failed : " & domainPart, "", "", 0, "", "")
        End Try
    End Function

    ''' <summary>
    ''' This function does the syntax checks specific to a Yahoo user name; heuristically derived
    ''' As of Jan 10th, 2005, our list hygiene folks are in the process of deriving these heuristics
    ''' </summary>
    ''' <param name="userName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsValidYahooUserName(ByVal userName As String, ByVal configRdr As Reader) As EValidationStatus
        Dim strRegex As String
        ' Regex.IsMatch matches anywhere in the user name unless the configured pattern anchors
        ' itself with ^ and $. The same holds for the other provider checks.
        strRegex = configRdr.GetSetting("ListHygiene.ISPSpecificValidation.yahooRegex", False)
        If Regex.IsMatch(userName, strRegex) Then
            Return EValidationStatus.Valid
        End If
        Return EValidationStatus.InvalidYahoo
    End Function

    Public Function IsValidHotmailUserName(ByVal userName As String, ByVal configRdr As Reader) As EValidationStatus
        Dim strRegex As String

        strRegex = configRdr.GetSetting("ListHygiene.ISPSpecificValidation.hotmailRegex", False)
        If Regex.IsMatch(userName, strRegex) Then
            Return EValidationStatus.Valid
        End If
        Return EValidationStatus.InvalidHotmail
    End Function
    Public Function IsValidMSNUserName(ByVal userName As String, ByVal configRdr As Reader) As EValidationStatus
        Dim strRegex As String

        strRegex = configRdr.GetSetting("ListHygiene.ISPSpecificValidation.msnRegex", False)
        If Regex.IsMatch(userName, strRegex) Then
            Return EValidationStatus.Valid
        End If
        Return EValidationStatus.InvalidMSN
    End Function

    Public Function IsValidAOLUserName(ByVal userName As String, ByVal configRdr As Reader) As EValidationStatus
        Dim strRegex As String

        strRegex = configRdr.GetSetting("ListHygiene.ISPSpecificValidation.aolRegex", False)
        ' Length is checked before the pattern, so "ab" is InvalidAOL whatever the configured
        ' regex allows.
        If userName.Length < 3 Or userName.Length > 16 Then
            Return EValidationStatus.InvalidAOL
        End If

        If Regex.IsMatch(userName, strRegex) Then
            Return EValidationStatus.Valid
        End If
        Return EValidationStatus.InvalidAOL
    End Function


    Public Function IsValidEarthLinkUserName(ByVal username As String, ByVal configRdr As Reader) As EValidationStatus
        Dim strRegex As String

        strRegex = configRdr.GetSetting("ListHygiene.ISPSpecificValidation.earthlinkRegex", False)
        If Regex.IsMatch(username, strRegex) Then
            Return EValidationStatus.Valid
        End If
        Return EValidationStatus.InvalidErthLink
    End Function

    ''' <summary>
    ''' Loads both TLD lists under a lock. Leaves them Nothing when configuration is not ready or a
    ''' file setting is missing; other failures clear them and throw InitFailure.
    ''' </summary>
    Private Sub InitializeTLDCollections()
        Dim sr As IO.StreamReader = Nothing
        Dim strLine, strFileName, strFileNameCC As String

        Try

            ' Monitor.Enter throws on Nothing, so MXRecordCache must exist before this runs. The
            ' Finally block releases the lock on every path, including Exit Sub.
            System.Threading.Monitor.Enter(MXRecordCache)

            If Not Config.Reader.GetInstance.Initialized Then
                m_bInitialized = False
                Exit Sub
            End If

            strFileName = Config.Reader.GetInstance().GetSetting("ListHygiene.TLDFileName", False) 'validTLDs.txt
            strFileNameCC = Config.Reader.GetInstance().GetSetting("ListHygiene.ccTLDFileName", False) 'validCCTLDs.txt

            ' This BMException is caught just below, logged and not rethrown.
            If strFileName Is Nothing Or strFileNameCC Is Nothing Then
                Throw New BMException(BMException.exType.MissingConfig, MyName, "Either ListHygiene.TLDFileName or ListHygiene.ccTLDFileName is missing in config file", "", "", 0, "", "")
            End If

            ' Now extract TLDs out of the TLD file and poulate the collection of strColTLD
            ' There are 3 kinds of domains; ISP domains; commerical domains and usage domains.
            ' Of this ISP and commerical domains are more than the rest.
            sr = System.IO.File.OpenText(strFileName)
            strColTLD = New Collections.Specialized.StringCollection

            strLine = sr.ReadLine
            While Not strLine Is Nothing
                ' Lines are kept as read apart from case, with no trimming, so an entry with
                ' trailing spaces never matches a domain label.
                strColTLD.Add(strLine.ToLower)
                strLine = sr.ReadLine
            End While
            sr.Close()

            ' Read the cc TLD from the file and populate the strColCCTLD collection.
            sr = System.IO.File.OpenText(strFileNameCC)
            strColCCTLD = New Collections.Specialized.StringCollection

            strLine = sr.ReadLine
            While Not strLine Is Nothing
                strColCCTLD.Add(strLine.ToLower)
                strLine = sr.ReadLine
            End While
            sr.Close()


            m_bInitialized = True
        Catch ex As BMException
            ' A missing setting is only logged, and the validator is left without TLD lists.
            ex.Log()
            m_bInitialized = False
            If Not sr Is Nothing Then
                sr.Close()
            End If

        Catch ex As Exception
            m_bInitialized = False

            If Not sr Is Nothing Then
                sr.Close()
            End If
            If Not strColTLD Is Nothing Then
                strColTLD.Clear()
                strColTLD = Nothing
            End If

            If Not strColCCTLD Is Nothing Then
                strColCCTLD.Clear()
                strColCCTLD = Nothing
            End If

            Throw New BMException(BMException.exType.InitFailure, MyName, ex.Message, ex.StackTrace, "", 0, "", "")
        Finally
            System.Threading.Monitor.Exit(MXRecordCache)
        End Try
    End Sub

    Sub New()
        Try
            ' Must come before loading, because it is the lock object.
            MXRecordCache = New Hashtable()
            InitializeTLDCollections()
        Catch ex As BMException
            ' Construction never fails on a BMException. An instance can exist without TLD lists,
            ' and its domain checks then throw.
            ex.Log()
        End Try

    End Sub

End Class

Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Collections.Specialized
Imports System.Globalization
Imports Cyvonia.Core.Config
Imports System.Net.Mail
Imports System.Math
Imports System.Security.Cryptography

Imports System.Web
Imports System.Web.UI
Imports System.Messaging

''' <summary>
''' Every method here is Public Shared, so the class is used without an instance. Many methods catch
''' any exception and rethrow it as a BMException of type LikelyBug, carrying the original message
''' and source. Others, such as CleanZipCode, FixCharsetTag, DecodeServiceKey and the HTML
''' extractors, log or swallow the failure and return a fallback value instead. Callers must know
''' which style a method follows.
''' </summary>
Public Class Util

    Public Const CommonCache_Path As String = "C:\CyvoniaDotNET\cache"


    ''' <summary>
    ''' Only lowercase letters appear because CleanEMail lowercases its input before filtering. The
    ''' constant is passed as the fallback argument when the Common.Email.ValidCharacters setting is
    ''' read.
    ''' </summary>
    Public Const LEGAL_EMAIL_CHARS As String = "0123456789abcdefghijklmnopqrstuvwxyz@._-[]!#$%^&*:;'"


    ''' <summary>
    ''' Keeps printable ASCII (32–126) and the codes 160–255, and drops 0–31 and 127–159. Tab, LF
    ''' and CR survive only when bIncludeTabCRLF is True. An empty string gives an empty result,
    ''' while a null string fails on Length and surfaces as BMException. Example: "A", tab, "B",
    ''' Chr(1) gives "AB" with the flag off and "A", tab, "B" with it on.
    ''' </summary>
    Public Shared Function CleanASCII(ByVal str As String, ByVal bIncludeTabCRLF As Boolean) As String

        Dim cleanStr As String = ""
        Try
            If str.Length > 0 Then

                Dim i As Char
                Dim tmp() As Char

                tmp = str.ToCharArray

                For Each i In tmp

                    ' Asc gives the code in the current ANSI code page, not the Unicode code
                    ' point, so the 160–255 test depends on that code page.
                    Dim iChar As Int32 = Asc(i)

                    ' And binds tighter than Or in VB, so this reads as (32 to 126) Or (160 to
                    ' 255).
                    If iChar > 31 And iChar < 127 Or iChar >= 160 And iChar <= 255 Then
                        cleanStr += i
                    Else
                        If bIncludeTabCRLF And (iChar = 9 Or iChar = 10 Or iChar = 13) Then
                            cleanStr += i
                        End If
                    End If
                Next

            End If

            Return cleanStr
        Catch ex As System.Exception

            CleanASCII = ""

            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        End Try
    End Function


    ''' <summary>
    ''' Turns tab, CR and LF into spaces, collapses each run of spaces to one, and drops other
    ''' characters outside the CleanASCII ranges. A single leading or trailing space is kept, not
    ''' trimmed. Example: "a", tab, CR, LF, "b" becomes "a b", because the CR and LF become spaces
    ''' that directly follow a space.
    ''' </summary>
    Public Shared Function TightenASCII(ByVal str As String) As String

        Dim cleanStr As String = ""
        Try
            If str.Length > 0 Then

                Dim i As Char
                Dim tmp() As Char

                ' prevChar starts as Chr(0), so a leading space is never treated as a repeat.
                Dim prevChar As Char

                tmp = str.ToCharArray

                For Each i In tmp

                    Dim iChar As Int32 = Asc(i)

                    If iChar = 9 Or iChar = 10 Or iChar = 13 Then
                        i = " "
                        iChar = Asc(i)
                    End If

                    ' A space directly after another space is skipped; the empty branch is the
                    ' skip.
                    If i = " " And prevChar = " " Then

                    Else
                        If iChar > 31 And iChar < 127 Or iChar >= 160 And iChar <= 255 Then
                            cleanStr += i
                        End If
                    End If

                    ' prevChar is updated even for characters the range test below drops.
                    prevChar = i

                Next

            End If

            Return cleanStr
        Catch ex As System.Exception

            TightenASCII = ""

            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        End Try
    End Function


    ''' <summary>
    ''' Returns True only for a non-empty string made entirely of the ASCII digits 0–9. Signs,
    ''' decimal points, spaces and non-ASCII digits all give False, and "" gives False. Example:
    ''' "0123" is True, while "-1" and "1.5" are False. CleanZipCode relies on this to decide
    ''' whether to reformat.
    ''' </summary>
    Public Shared Function IsNumber(ByVal str As String) As Boolean
        Try
            Dim bReturn As Boolean = False
            'Check All digits to be extra sure
            If str.Length > 0 Then

                bReturn = True

                Dim i As Char
                Dim tmp() As Char
                tmp = str.ToCharArray
                For Each i In tmp
                    If Asc(i) < 48 Or Asc(i) > 57 Then
                        bReturn = False
                        Exit For
                    End If
                Next
            End If

            Return bReturn
        Catch ex As System.Exception

            IsNumber = False

            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        End Try
    End Function

    ''' <summary>
    ''' Builds a directory name from the customer number padded to 8 digits and the datashare number
    ''' padded to 4, joined by an underscore: "42" and "7" give "00000042_0007". PadLeft never
    ''' truncates, so longer inputs pass through at full length.
    ''' </summary>
    Public Shared Function GetDocDirName(ByVal customerNumber As String, ByVal datashareNumber As String) As String

        Try
            Return customerNumber.PadLeft(8, "0") & "_" & datashareNumber.PadLeft(4, "0")
        Catch ex As System.Exception

            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        End Try

    End Function

    ''' <summary>
    ''' The single-argument form returns only the padded customer part, the same text
    ''' GetPaddedCustomerNumber produces.
    ''' </summary>
    Public Shared Function GetDocDirName(ByVal customerNumber As String) As String

        Try
            Return customerNumber.PadLeft(8, "0")
        Catch ex As System.Exception

            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        End Try

    End Function


    ''' <summary>
    ''' Extends the document directory name with a jobs subfolder and an 8-digit job number: "42",
    ''' "7", "15" give "00000042_0007\jobs\00000015". The result is a relative Windows path with
    ''' backslash separators.
    ''' </summary>
    Public Shared Function GetJobDirName(ByVal customerNumber As String, ByVal datashareNumber As String, ByVal jobNumber As String) As String

        Try
            Return customerNumber.PadLeft(8, "0") & "_" & datashareNumber.PadLeft(4, "0") & "\jobs\" & jobNumber.PadLeft(8, "0")
        Catch ex As System.Exception

            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        End Try

    End Function


    ''' <summary>
    ''' Computes an MD5 digest, a one-way hash that cannot be reversed, and returns it as 32
    ''' uppercase hex characters. Text is encoded as ASCII first, so any non-ASCII character hashes
    ''' the same as "?". Two strings differing only in such characters therefore give the same
    ''' result.
    ''' </summary>
    Public Shared Function EncryptStringMD5(ByVal Source As String) As String
        Dim Md5 As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim Result As String
        Dim HashString() As Byte
        Dim HashByte As Byte
        Dim AsciiConvert As New ASCIIEncoding

        HashString = Md5.ComputeHash(AsciiConvert.GetBytes(Source))

        For Each HashByte In HashString

            ' Result begins as Nothing, which VB string concatenation treats as an empty string.
            Result = Result & HashByte.ToString("X2")

        Next

        EncryptStringMD5 = Result

    End Function


    Public Shared Function CleanEMail(ByVal s As String) As String
        Dim legalChars As String = ""

        Dim c As Char
        Dim pos As Int32

        Dim len As Int32
        Dim posA As Int32
        Dim posB As Int32

        Dim temp As String = ""
        Dim email As String = ""
        Try
            temp = s.ToLower
            temp = temp.Trim

            If temp.Length > 0 Then

                'strip out <> code
                posA = temp.IndexOf("<")
                ' The closing ">" is looked for only after the opening "<". An unmatched "<" falls
                ' through to the later steps.
                If posA > -1 Then
                    posB = temp.IndexOf(">", posA)
                    If posB > -1 Then
                        email = temp.Substring(posA + 1, posB - (posA + 1))
                        email = email.Trim
                        Return email
                    End If
                End If

                'strip out () code.
                posA = temp.IndexOf("(")
                ' Each pass removes text from an opening parenthesis up to its closing one, or to
                ' the end of the string when none follows. It then searches again from the start,
                ' so repeated groups are all handled.
                Do While posA > -1
                    posB = temp.IndexOf(")", posA)
                    If posB = -1 Then
                        posB = temp.Length
                    End If

                    temp = temp.Substring(0, posA) & temp.Substring(posB)
                    posA = temp.IndexOf("(")
                Loop
                posA = temp.IndexOf("[")
                Do While posA > -1
                    posB = temp.IndexOf("]", posA)
                    If posB = -1 Then
                        posB = temp.Length
                    End If

                    temp = temp.Substring(0, posA) & temp.Substring(posB)
                    posA = temp.IndexOf("[")
                Loop
                ' Only the first address of a comma-separated list is kept.
                posA = temp.IndexOf(",")
                If posA > -1 Then
                    temp = temp.Substring(0, posA)
                End If

                ' The allowed character set comes from configuration, with LEGAL_EMAIL_CHARS
                ' passed as the fallback argument.
                legalChars = Reader.GetInstance.GetSetting("Common.Email.ValidCharacters", True, LEGAL_EMAIL_CHARS)

                'get rid of illegal chars
                temp = temp.Trim
                If temp.Length > 0 Then
                    ' Filtering happens only when an "@" is present; otherwise email stays empty
                    ' and "" is returned.
                    pos = temp.IndexOf("@")
                    If pos > -1 And pos < temp.Length Then
                        For len = 0 To temp.Length - 1
                            c = temp.Substring(len, 1)
                            If legalChars.IndexOf(c) > -1 Then
                                email += c
                            End If
                        Next
                    End If
                End If
            End If

            Return email
        Catch ex As System.Exception

            CleanEMail = ""

            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        End Try

    End Function

    ''' <summary>
    ''' Keeps ASCII digits and commas, drops one leading "1", and cuts the result to 16 characters.
    ''' Example: "+1 (555) 123-4567" becomes "15551234567" after filtering and "5551234567" after
    ''' the leading 1 is removed. An empty input returns "", while a null one surfaces as
    ''' BMException.
    ''' </summary>
    Public Shared Function CleanPhone(ByVal p As String) As String

        Dim phone As String = ""
        Try
            If p.Length > 0 Then

                Dim i As Char
                Dim tmp() As Char

                tmp = p.ToCharArray

                For Each i In tmp

                    Dim iChar As Int32 = Asc(i)
                    ' Code 44 is the comma, kept alongside the digits 48–57.
                    If iChar > 47 And iChar < 58 Or iChar = 44 Then
                        phone += i
                    End If

                Next

                If phone.StartsWith("1") Then
                    phone = phone.Substring(1)
                End If

                If phone.Length > 16 Then
                    phone = phone.Substring(0, 16)
                End If

            End If

            Return phone
        Catch ex As System.Exception

            CleanPhone = ""

            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        End Try

    End Function


    ''' <summary>
    ''' Formats a digits-only postal code. More than 5 digits are left-padded to 9 and split 5-4,
    ''' exactly 5 pass unchanged, and fewer than 5 are left-padded to 5. Example: "123456789" gives
    ''' "12345-6789", "1234567" gives "00123-4567" and "501" gives "00501". Unlike most methods
    ''' here, a failure is logged and the original input is returned instead of throwing.
    ''' </summary>
    Public Shared Function CleanZipCode(ByVal zip As String) As String

        Dim zipCode As String = ""

        Dim saZipPlus4 As String()

        Dim ex As BMException

        Try
            'live 2.8.06 only zip codes in US allowed.
            If Not IsNumber(zip) Then
                zipCode = zip
                Return zipCode
            End If
            '''end live 2.8.06
            If zip.IndexOfAny("-") > 0 Then

                If zip.Trim.Length = 10 Then
                    zipCode = zip.Trim
                    Return zipCode
                End If

                saZipPlus4 = zip.Split("-")
                If saZipPlus4(0).Length < 5 Then
                    zipCode = saZipPlus4(0).PadLeft(5, "0")
                ElseIf saZipPlus4(0).Length >= 5 Then
                    zipCode = saZipPlus4(0)
                End If
                zipCode &= saZipPlus4(1)

            Else

                ' PadLeft never shortens, so a 10-digit input keeps its length and still gets a
                ' dash after the fifth character: "1234567890" gives "12345-67890".
                If zip.Trim.Length > 5 Then
                    zipCode = zip.Trim.PadLeft(9, "0")
                    zipCode = zipCode.Insert(5, "-")
                    Return zipCode
                End If

                If zip.Trim.Length = 5 Then
                    zipCode = zip.Trim

                ElseIf zip.Trim.Length < 5 Then
                    zipCode = zip.Trim.PadLeft(5, "0")

                End If

            End If

            Return zipCode
        Catch ex1 As System.Exception

            CleanZipCode = zip

            ex = New BMException(BMException.exType.LikelyBug, ex1.Message, ex1.Source, "", "", 0, "", "")
            ex.Log()
        End Try

    End Function


    ''' <summary>
    ''' Lowercases a name, keeps only the letters a–z and spaces, then trims the ends; inner runs of
    ''' spaces stay. Example: "O'Brien, Jr." becomes "obrien jr". Accented letters are dropped.
    ''' </summary>
    Public Shared Function NormalizeName(ByVal n As String) As String

        Dim cleanName As String = ""
        Try
            If n.Length > 0 Then

                Dim i As Char
                Dim tmp() As Char

                tmp = n.ToLower.ToCharArray

                For Each i In tmp

                    Dim iChar As Int32 = Asc(i)
                    If iChar > 96 And iChar < 123 Or iChar = 32 Then
                        cleanName += i
                    End If

                Next

                cleanName = cleanName.Trim

            End If

            Return cleanName
        Catch ex As System.Exception

            NormalizeName = ""

            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        End Try

    End Function


    ''' <summary>
    ''' Lowercases the text and keeps only the digits 0–9 and the letters a–z, so spaces and
    ''' punctuation all vanish. Two addresses differing only in spacing, case or punctuation
    ''' therefore normalize to the same string. Example: "123 Main St." becomes "123mainst".
    ''' </summary>
    Public Shared Function NormalizePostalAddress(ByVal n As String) As String

        Dim cleanAddress As String = ""
        Try

            If n.Length > 0 Then

                Dim i As Char
                Dim tmp() As Char

                tmp = n.ToLower.ToCharArray

                For Each i In tmp

                    Dim iChar As Int32 = Asc(i)
                    If iChar > 47 And iChar < 58 Or iChar > 96 And iChar < 123 Then
                        cleanAddress += i
                    End If

                Next

                cleanAddress = cleanAddress.Trim

            End If

            Return cleanAddress
        Catch ex As System.Exception

            NormalizePostalAddress = ""

            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")

        End Try

    End Function


    ''' <summary>
    ''' Joins the configured image gallery virtual directory, a forward slash and the padded
    ''' customer_datashare name. For "42" and "7" the result ends in "/00000042_0007".
    ''' </summary>
    Public Shared Function GetImageGalleryPath(ByVal customerNumber As String, ByVal datashareNumber As String) As String

        Try
            Return Reader.GetInstance.GetSetting("BlastWizard.ImageGalleryVirtualDirectory", True) & "/" & customerNumber.PadLeft(8, "0") & "_" & datashareNumber.PadLeft(4, "0")

        Catch ex As System.Exception

            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        End Try
    End Function


    ''' <summary>
    ''' Replaces the first occurrence of encFrom found after the first "charset=", matched
    ''' case-insensitively under the current culture. The search for encFrom is not limited to the
    ''' tag and can reach later text. Example: with encFrom "iso-8859-1" and encTo "utf-8",
    ''' "charset=ISO-8859-1" becomes "charset=utf-8". When either search fails, or on any logged
    ''' error, the html comes back unchanged.
    ''' </summary>
    Public Shared Function FixCharsetTag(ByVal html As String, ByVal encFrom As String, ByVal encTo As String) As String

        Dim compare As CompareInfo

        Dim temp As String
        Dim pos As Int32

        Try
            compare = CompareInfo.GetCompareInfo(CultureInfo.CurrentCulture.LCID)
            pos = compare.IndexOf(html, "charset=", CompareOptions.IgnoreCase)
            If pos > -1 Then

                ' Starting 8 characters further on skips the "charset=" text itself.
                pos = compare.IndexOf(html, encFrom, pos + 8, CompareOptions.IgnoreCase)
                If pos > -1 Then

                    temp = html.Substring(0, pos) & encTo & html.Substring(pos + encFrom.Length)
                    Return temp

                Else
                    Return html
                End If
            Else
                Return html
            End If

        Catch ex As System.Exception
            Dim bmEx As New BMException(BMException.exType.LikelyBug, ex.Message, ex.StackTrace, "", "", 0, "", "")
            bmEx.Log()
            Return html
        End Try

    End Function


    ''' <summary>
    ''' Returns the value after the first "charset=", read up to the next double quote. It returns
    ''' "" when there is no "charset=" or no later quote. Example: content="text/html;
    ''' charset=utf-8" gives "utf-8", ended by the closing quote of the content attribute. Errors
    ''' are logged and also give "".
    ''' </summary>
    Public Shared Function GetCharsetTag(ByVal html As String) As String

        Dim compare As CompareInfo

        Dim r As String
        Dim pos1 As Int32
        Dim pos2 As Int32

        Try
            r = ""
            compare = CompareInfo.GetCompareInfo(CultureInfo.CurrentCulture.LCID)
            pos1 = compare.IndexOf(html, "charset=", CompareOptions.IgnoreCase)
            If pos1 > -1 Then
                ' An HTML5 tag quotes the value right after the equals sign: charset="utf-8".
                If html.Substring(pos1 + 8).StartsWith("""") Then pos1 += 1

                ' After the optional shift, pos1 + 8 is the first character of the value in both
                ' the quoted and unquoted forms.
                pos2 = compare.IndexOf(html, """", pos1 + 8, CompareOptions.IgnoreCase)
                If pos2 > -1 Then

                    r = html.Substring(pos1 + 8, pos2 - (pos1 + 8))

                    Return r

                Else
                    Return r
                End If
            Else
                Return r
            End If

        Catch ex As System.Exception
            Dim bmEx As New BMException(BMException.exType.LikelyBug, ex.Message, ex.StackTrace, "", "", 0, "", "")
            bmEx.Log()
            Return ""
        End Try

    End Function


    ''' <summary>
    ''' Removes leading '0' characters only: "00120" gives "120" and "000" gives "". Any other first
    ''' character, a space included, stops the scan at once.
    ''' </summary>
    Public Shared Function StripZeros(ByVal str As String) As String

        Dim i As Integer, y As Char
        Dim strTmp() As Char

        Dim zeroCount As Int32

        Try

            zeroCount = 0
            If str.Length > 0 Then

                strTmp = str.ToCharArray

                For Each y In strTmp
                    i = Asc(y)
                    If i = 48 Then ' 0
                        zeroCount += 1
                    Else
                        Exit For
                    End If
                Next
            End If

            Return str.Substring(zeroCount)

        Catch ex As System.Exception

            StripZeros = ""

            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        End Try
    End Function

#Region "Split String By String"


    ''' <summary>
    ''' Splits on a whole multi-character delimiter. A first pass records the start of each
    ''' non-overlapping match and resumes after each one; a second pass cuts out the pieces between
    ''' matches. Input without the delimiter yields a one-element array holding the input, and a
    ''' leading or trailing delimiter yields an empty first or last element. Example: "a::b::c" with
    ''' "::" records 1 and 4 and yields "a", "b", "c".
    ''' </summary>
    Public Shared Function SplitByString(ByVal str As String, ByVal delimiter As String) As String()

        Dim p1 As Integer
        Dim start As Integer = 0

        ' The position array has room for every match, since a delimiter of at least one character
        ' advances the scan on each match.
        Dim posarr(str.Length + 1) As Integer

        Dim arCount As Integer = 0

        Dim i As Int32

        Dim ar() As String

        Try
            Do While start < str.Length
                p1 = str.IndexOf(delimiter, start)
                If p1 <> -1 Then
                    posarr(arCount) = p1
                    start = p1 + delimiter.Length
                    arCount += 1
                Else
                    start = str.Length
                End If
            Loop

            ' ReDim gives arCount + 1 elements, one more piece than there are delimiters.
            ReDim ar(arCount)

            If arCount = 0 Then
                ar(0) = str
            Else
                ' arCount becomes the index of the last recorded delimiter. The loop fills the
                ' middle pieces, and the line after it takes the text beyond the last delimiter.
                arCount -= 1
                ar(0) = str.Substring(0, posarr(0))
                For i = 0 To arCount - 1
                    ar(i + 1) = str.Substring(posarr(i) + delimiter.Length, posarr(i + 1) - posarr(i) - delimiter.Length)
                Next
                ar(arCount + 1) = str.Substring((posarr(arCount)) + delimiter.Length)
            End If

            Return ar

        Catch ex As System.Exception

            SplitByString = Nothing

            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        End Try


    End Function

#End Region

    ''' <summary>
    ''' Uses the same padding as the directory-name builders: "42" gives "00000042".
    ''' </summary>
    Public Shared Function GetPaddedCustomerNumber(ByVal customerNumber As String) As String
        Try

            Return customerNumber.PadLeft(8, "0")
        Catch ex As System.Exception

            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        End Try
    End Function


    ''' <summary>
    ''' "7" gives "0007"; longer input is returned whole.
    ''' </summary>
    Public Shared Function GetPaddedDatashareNumber(ByVal datashareNumber As String) As String
        Try

            Return datashareNumber.PadLeft(4, "0")
        Catch ex As System.Exception

            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        End Try
    End Function


    Public Shared Function GetPaddedJobNumber(ByVal jobNumber As String) As String
        Try

            Return jobNumber.PadLeft(8, "0")
        Catch ex As System.Exception

            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        End Try
    End Function


    ''' <summary>
    ''' Applies search-and-replace pairs read from the Common.FreeTextBox.FixOutput setting. Pairs
    ''' are separated by "|" and key from value by "=", unless the delimiter settings name others. A
    ''' key of "&gt;", "&lt;" or "&amp;" is turned into its HTML entity, so it matches the encoded
    ''' form in the content. A value given as one of those entities is turned back into the raw
    ''' character. An empty setting returns content unchanged.
    ''' </summary>
    Public Shared Function FixFreeTextBoxOutput(ByVal content As String) As String

        Dim content2 As String = content

        Dim dict As New StringDictionary

        Dim key As String

        Dim fixer As String
        Dim pairs() As String
        Dim pair() As String

        Dim str As String

        Try

            fixer = Reader.GetInstance.GetSetting("Common.FreeTextBox.FixOutput", True)

            If fixer <> "" Then

                pairs = SplitByString(fixer, Reader.GetInstance.GetSetting("Common.FreeTextBox.Pairs.Delimiter", False, "|"))

                If pairs.GetUpperBound(0) >= 0 Then
                    For Each str In pairs
                        If str <> "" Then
                            pair = SplitByString(str, Reader.GetInstance.GetSetting("Common.FreeTextBox.Pair.Delimiter", False, "="))
                            ' Entries that do not split into exactly two parts, with no "=" or
                            ' with two of them, are ignored.
                            If pair.GetUpperBound(0) = 1 Then
                                If pair(0) = ">" Then
                                    pair(0) = "&gt;"
                                ElseIf pair(0) = "<" Then
                                    pair(0) = "&lt;"
                                ElseIf pair(0) = "&" Then
                                    pair(0) = "&amp;"
                                End If

                                If pair(1) = "&gt;" Then
                                    pair(1) = ">"
                                ElseIf pair(1) = "&lt;" Then
                                    pair(1) = "<"
                                ElseIf pair(1) = "&amp;" Then
                                    pair(1) = "&"
                                End If

                                ' A repeated key overwrites the earlier value, so only the last
                                ' pair for that key is applied.
                                dict.Item(pair(0)) = pair(1)
                            End If
                        End If
                    Next
                End If

            End If

            ' Replacements run in the dictionary's own enumeration order, not the order in the
            ' setting. Each works on the output of the previous one, so pairs whose values contain
            ' other keys can affect each other.
            For Each key In dict.Keys
                content2 = content2.Replace(key, dict.Item(key))
            Next

            Return content2
        Catch ex As System.Exception
            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        End Try

    End Function

    ''' <summary>
    ''' Builds name/value pairs from the Common.CountryList setting with the same pair scheme as
    ''' FixFreeTextBoxOutput, defaulting to "|" and "=". Malformed entries are skipped and a
    ''' repeated name keeps its last value. An empty setting gives an empty collection rather than
    ''' Nothing.
    ''' </summary>
    Public Shared Function GetCountryList() As NameValueCollection

        Dim countryList As NameValueCollection = New NameValueCollection()

        Dim countries As String

        Dim pairs() As String
        Dim pair() As String

        Dim str As String

        Try

            countries = Reader.GetInstance.GetSetting("Common.CountryList", True)

            If countries <> "" Then

                pairs = SplitByString(countries, Reader.GetInstance.GetSetting("Common.CountryList.Pairs.Delimiter", False, "|"))

                If pairs.GetUpperBound(0) >= 0 Then
                    For Each str In pairs
                        If str <> "" Then
                            pair = SplitByString(str, Reader.GetInstance.GetSetting("Common.CountryList.Pair.Delimiter", False, "="))
                            If pair.GetUpperBound(0) = 1 Then
                                countryList.Item(pair(0)) = pair(1)
                            End If
                        End If
                    Next
                End If
            End If

            Return countryList
        Catch ex As System.Exception
            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        End Try

    End Function

#Region "Regex replace functions"

    ''' <summary>
    ''' Replaces every occurrence of strSearch, treated as literal text: it is either escaped or, in
    ''' case-insensitive mode, turned into per-letter character classes. Doubling each "$" stops
    ''' Regex.Replace from reading substitutions such as "$1" in the replacement. Example: replacing
    ''' "path" with "X" case-insensitively in "PATH\Path" gives "X\X".
    ''' </summary>
    Public Shared Function StringReplace(ByVal strExpression As String, ByVal strSearch As String, ByVal strReplace As String, ByVal mode As StringRepaceMode) As String
        Try
            ' The search and the replacement are plain text, not a pattern and substitutions.
            If mode = StringRepaceMode.CaseInsensitive Then
                strSearch = GetCaseInsensitiveSearch(strSearch)
            Else
                strSearch = Regex.Escape(strSearch)
            End If
            Return Regex.Replace(strExpression, strSearch, strReplace.Replace("$", "$$"))
        Catch ex As System.Exception
            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        End Try
    End Function

    ''' <summary>
    ''' Builds a regex that matches strSearch literally in any letter case without using
    ''' RegexOptions.IgnoreCase. A letter whose upper and lower forms differ becomes a two-character
    ''' class, a backslash is doubled, and anything else goes through Regex.Escape. Example: "a.b"
    ''' becomes "[aA]\.[bB]". Case forms come from Char.ToLower and Char.ToUpper under the current
    ''' culture.
    ''' </summary>
    Public Shared Function GetCaseInsensitiveSearch(ByVal strSearch As String) As String
        Dim ch, chl, chu As Char
        Dim regExpr As String = New String("")
        For i As Integer = 0 To strSearch.Length - 1
            ch = strSearch(i)
            If ch = "\"c Then
                regExpr = regExpr & "\" & ch
            Else
                chl = Char.ToLower(ch)
                chu = Char.ToUpper(ch)
                If chu = chl Then
                    regExpr += Regex.Escape(ch)
                Else
                    regExpr = regExpr & "[" & chl & chu & "]"
                End If
            End If
        Next
        Return regExpr
    End Function

#End Region

    ''' <summary>
    ''' Shell sort of the first n elements in place, ascending, with gaps n\2, n\4 and so on down to
    ''' 1; for n = 5 the gaps are 2 then 1. Comparison uses the VB string "&lt;=" operator, so the
    ''' order follows the file's Option Compare setting. Equal elements may change relative order.
    ''' An n larger than the array surfaces as BMException.
    ''' </summary>
    Public Shared Sub Sort(ByVal s As String(), ByVal n As Long)

        Dim v As String
        Dim ix As Long
        Dim i As Long
        Dim j As Long

        Try
            ix = n \ 2

            While ix > 0
                For i = ix To n - 1
                    j = i - ix
                    While j >= 0
                        ' Setting j to -1 ends the inner insertion walk once the pair is in order.
                        ' Otherwise the pair is swapped and the walk steps back by the gap.
                        If s(j) <= s(j + ix) Then
                            j = -1
                        Else
                            v = s(j + ix)
                            s(j + ix) = s(j)
                            s(j) = v
                            j = j - ix
                        End If
                    End While
                Next i
                ix \= 2

            End While

        Catch ex As System.Exception

            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Runs the same Shell sort as Sort but keys on string length only, shortest first. Strings of
    ''' equal length end in no guaranteed order, and a Nothing element fails on Length.
    ''' </summary>
    Public Shared Sub SortByLength(ByVal s As String(), ByVal n As Long)

        Dim v As String
        Dim ix As Long
        Dim i As Long
        Dim j As Long

        Try
            ix = n \ 2

            While ix > 0
                For i = ix To n - 1
                    j = i - ix
                    While j >= 0
                        If s(j).Length <= s(j + ix).Length Then
                            j = -1
                        Else
                            v = s(j + ix)
                            s(j + ix) = s(j)
                            s(j) = v
                            j = j - ix
                        End If
                    End While
                Next i
                ix \= 2

            End While

        Catch ex As System.Exception

            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Sends one message through the SMTP host named by Common.CyvoniaSMTPServer. Any failure,
    ''' including a malformed address rejected by MailAddress, is logged as an Application
    ''' BMException naming appname, the recipient and the body. The failure is not passed to the
    ''' caller, so the caller cannot tell whether the mail went out.
    ''' </summary>
    Public Shared Sub Notify(ByVal emailTo As String, ByVal emailFrom As String, ByVal msgSubject As String, ByVal msgBody As String, ByVal appname As String)
        Try

            Dim mailFrom As New MailAddress(emailFrom)
            Dim mailTo As New MailAddress(emailTo)
            ' Using disposes both the message and the client whether the send succeeds or fails.
            Using mailMsg As New MailMessage(mailFrom, mailTo), smtpClient As New SmtpClient(Reader.GetInstance.GetSetting("Common.CyvoniaSMTPServer", True))

                mailMsg.Subject = msgSubject
                mailMsg.Body = msgBody
                smtpClient.Send(mailMsg)
            End Using

        Catch ex As System.Exception
            Dim bmEx As New BMException(BMException.exType.Application, appname, "Unable to send Notification email to " & emailTo & vbCrLf & "with content " & msgBody & "bcoz: " & ex.Message, ex.StackTrace, "", 0, "", "")
            bmEx.Log()
        End Try
    End Sub

    ''' <summary>
    ''' Applies a configured list of case-insensitive, literal text replacements to a path.
    ''' Common.UNCPath.Replace.Num gives the count; with the default of 0 the path is returned as
    ''' is. For each i from 0, the Key.i text is replaced by Value.i, in index order, so a later
    ''' pair sees the result of earlier ones.
    ''' </summary>
    Public Shared Function FixUNCPath(ByVal path As String) As String

        Dim pathLocal As String

        Dim i As Int32
        Dim max As Int32

        pathLocal = path

        Try

            max = Reader.GetInstance.GetSettingInt("Common.UNCPath.Replace.Num", False, 0)
            For i = 0 To max - 1
                pathLocal = StringReplace(pathLocal, Reader.GetInstance.GetSetting("Common.UNCPath.Replace.Key." & i, False), Reader.GetInstance.GetSetting("Common.UNCPath.Replace.Value." & i, False), StringRepaceMode.CaseInsensitive)
            Next

            Return pathLocal
        Catch ex As System.Exception

            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        End Try
    End Function

    ''' <summary>
    ''' Returns the head of an HTML document, matching case-insensitively. It takes text through the
    ''' "&gt;" closing the first "&lt;body" tag, else through "&lt;/head&gt;", else through
    ''' "&lt;html&gt;", else returns "". Example: "&lt;html&gt;&lt;head&gt;&lt;/head&gt;&lt;body
    ''' class=x&gt;Hi" gives everything up to and including "&lt;body class=x&gt;". If "&lt;body"
    ''' has no closing "&gt;", the text before "&lt;body" is returned.
    ''' </summary>
    Public Shared Function GetDocumentHtmlTop(ByVal content As String) As String

        Dim compare As CompareInfo
        Dim pos1 As Int32, pos2 As Int32, pos3 As Int32
        Dim sHead As String = ""

        Try

            compare = CompareInfo.GetCompareInfo(CultureInfo.CurrentCulture.LCID)

            pos1 = compare.IndexOf(content, "<body", CompareOptions.IgnoreCase)
            If pos1 > -1 Then
                pos2 = compare.IndexOf(content, ">", pos1, CompareOptions.IgnoreCase)
                If pos2 > -1 Then
                    sHead = content.Substring(0, pos2 + 1)
                Else
                    sHead = content.Substring(0, pos1)
                End If
            Else
                pos3 = compare.IndexOf(content, "</head>", CompareOptions.IgnoreCase)
                If pos3 > -1 Then
                    ' 7 and 6 are the lengths of "</head>" and "<html>", so the tag itself is
                    ' included.
                    sHead = content.Substring(0, pos3 + 7)
                Else
                    pos3 = compare.IndexOf(content, "<html>", CompareOptions.IgnoreCase)
                    If pos3 > -1 Then
                        sHead = content.Substring(0, pos3 + 6)
                    End If
                End If
            End If

            Return sHead
        Catch ex As System.Exception

            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        End Try
    End Function


    ''' <summary>
    ''' Returns everything from the first "&lt;/body&gt;" to the end, else from the first
    ''' "&lt;/html&gt;", else "". The text before it is what GetDocumentHtmlTop does not cover.
    ''' </summary>
    Public Shared Function GetDocumentHtmlBottom(ByVal content As String) As String

        Dim compare As CompareInfo
        Dim pos1 As Int32

        Dim sBottom As String = ""

        Try

            compare = CompareInfo.GetCompareInfo(CultureInfo.CurrentCulture.LCID)

            pos1 = compare.IndexOf(content, "</body>", CompareOptions.IgnoreCase)
            If pos1 > -1 Then
                sBottom = content.Substring(pos1)
            Else
                pos1 = compare.IndexOf(content, "</html>", CompareOptions.IgnoreCase)
                If pos1 > -1 Then
                    sBottom = content.Substring(pos1)
                End If
            End If

            Return sBottom
        Catch ex As System.Exception

            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        End Try
    End Function

    ''' <summary>
    ''' Converts HTML to plain text through the late-bound COM "htmlfile" document object. Each
    ''' link's text is first rewritten as its text followed by its href, wrapped in a configurable
    ''' prefix and suffix (" [" and "] " by default). The body's innerText is then returned, so link
    ''' targets survive into the text. Example: a link reading "Go" with href H becomes "Go [H] ".
    ''' </summary>
    Public Shared Function ConvertHTML2Text(ByVal source As String) As String
        Try
            Dim document As Object

            Dim linkCounter As Long
            Dim linkText As String
            Dim linkHref As String
            Dim linkLine As String

            document = CreateObject("htmlfile")

            'inject the html into the document
            document.Open()

            document.Write(source)

            Dim endLink As Long = document.links.Length - 1
            For linkCounter = 0 To endLink

                'In some cases there may be a link with no inner html
                If Not IsNothing(document.links(linkCounter).innerHtml) Then
                    linkText = document.links(linkCounter).innerText
                    linkHref = document.links(linkCounter).href

                    linkLine = ""
                    If Not IsNothing(linkText) Then
                        If Not linkText.Equals("") Then
                            linkLine += linkText
                        End If
                    End If
                    If Not IsNothing(linkHref) Then
                        If Not linkHref.Equals("") Then
                            linkLine += Reader.GetInstance.GetSetting("Common.ConvertHTML2Text.Prefix", False, " [") & linkHref & Reader.GetInstance.GetSetting("Common.ConvertHTML2Text.Suffix", False, "] ")
                        End If
                    End If

                    ' Overwriting innerText changes the loaded document itself, so the new link
                    ' text appears when the body text is read below.
                    document.links(linkCounter).innerText = linkLine
                End If

            Next

            'then read the text from the body.
            Dim s As String = document.Body.InnerText
            Return s
        Catch ex As System.Exception

            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        End Try

    End Function

    ''' <summary>
    ''' Keeps only the ASCII digits 0–9, so "(555) 123-4567" gives "5551234567". Unlike CleanPhone,
    ''' it keeps no comma, drops no leading 1 and applies no length limit.
    ''' </summary>
    Public Shared Function CleanNumber(ByVal p As String) As String

        Dim cleanNum As String = ""
        Try
            If p.Length > 0 Then

                Dim i As Char
                Dim tmp() As Char

                tmp = p.ToCharArray

                For Each i In tmp

                    Dim iChar As Int32 = Asc(i)
                    If iChar > 47 And iChar < 58 Then
                        cleanNum += i
                    End If

                Next

            End If

            Return cleanNum
        Catch ex As System.Exception

            CleanNumber = ""
            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        End Try

    End Function

    ''' <summary>
    ''' Converts a decimal string to uppercase base 36 with the digits 0–9 then A–Z. 1679616, 46656,
    ''' 1296 and 36 are 36^4, 36^3, 36^2 and 36, so a value below 36^4 always comes out as exactly
    ''' four digits: "35" gives "000Z". Larger values convert the quotient by 36^4 recursively,
    ''' strip its leading zeros, and append four digits for the remainder. Example: 1679617 gives
    ''' "1" then "0001", which is "10001". "" returns "".
    ''' </summary>
    Public Shared Function ConvertBase10To36(ByVal s As String) As String

        Dim ret As String = ""
        Dim i As Long = 0

        Try
            If s.Equals("") Then
                Return ""
            End If
            ' CLng rejects non-numeric text, and that failure surfaces as BMException.
            i = CLng(s)
            If i >= 1679616 Then
                ret += ConvertBase10To36(CStr(i \ 1679616)).TrimStart("0"c)
                i = i Mod 1679616
            End If
            ret += Mid("0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ", i \ 46656 + 1, 1)
            i = i Mod 46656
            ret += Mid("0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ", i \ 1296 + 1, 1)
            i = i Mod 1296
            ret += Mid("0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ", i \ 36 + 1, 1)
            i = i Mod 36
            ret += Mid("0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ", i + 1, 1)

            Return ret
        Catch ex As System.Exception

            ConvertBase10To36 = ""

            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        End Try
    End Function

    ''' <summary>
    ''' Converts a base 36 string back to decimal text, ignoring case, by adding each digit's value
    ''' times 36 to the power of its position from the right. Example: "10001" gives 36^4 + 1 =
    ''' 1679617, the inverse of ConvertBase10To36. Leading zeros are harmless, so "000Z" gives "35".
    ''' An empty string gives "0".
    ''' </summary>
    Public Shared Function ConvertBase36To10(ByVal s As String) As String

        Dim ret As String = ""
        Dim mult As Double = 0
        Dim subret As Long = 0
        Dim i As Integer = 0
        Dim num As Integer = 0
        Try
            ret = s.ToUpper
            num = s.Length
            subret = 0
            For i = num To 1 Step -1
                mult = 36 ^ (num - i)
                ' InStr is 1-based, so subtracting 1 gives the digit's value from 0 to 35.
                subret += (InStr("0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ", Mid(ret, i, 1)) - 1) * mult
            Next
            Return CStr(subret)
        Catch ex As System.Exception
            ConvertBase36To10 = ""
            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")

        End Try
    End Function

    ''' <summary>
    ''' Encodes text to base64, or decodes it when decode is True, using ASCII in both directions.
    ''' Characters outside ASCII become "?" when encoding, and decoded bytes above 127 also come
    ''' back as "?". Invalid base64 on decode surfaces as BMException.
    ''' </summary>
    Public Shared Function Base64(ByVal s As String, ByVal decode As Boolean) As String
        Dim data() As Byte
        Try
            If decode = True Then
                data = Convert.FromBase64String(s)
                Return System.Text.Encoding.ASCII.GetString(data)
            End If

            data = System.Text.Encoding.ASCII.GetBytes(s)
            Return Convert.ToBase64String(data)
        Catch ex As System.Exception
            Base64 = ""
            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        End Try
    End Function

    ''' <summary>
    ''' Debug.WriteLine is compiled only when DEBUG is defined, so in other builds this call does
    ''' nothing.
    ''' </summary>
    Public Shared Sub DebugOutput(ByVal s As String)
        Debug.WriteLine(s)
    End Sub

    ''' <summary>
    ''' Builds a key by prefixing "1_" to the output of Cryptography.EncryptUserInfo for the
    ''' customer and datashare numbers joined by a tab, then base64-encoding the whole.
    ''' DecodeServiceKey reverses these steps in the opposite order.
    ''' </summary>
    Public Shared Function EncodeServiceKey(ByVal customerNumber As String, ByVal datashareNumber As String) As String

        Return Util.Base64("1_" & Cryptography.EncryptUserInfo(customerNumber & Chr(9) & datashareNumber), False)
    End Function

    ''' <summary>
    ''' Returns True only for a key that decodes to the "1_" prefix and then to exactly two
    ''' tab-separated parts. Only then are both ByRef numbers set, padded to 8 and 4 digits. Every
    ''' other case, including exceptions from decoding or decryption, returns False and leaves the
    ''' ByRef arguments untouched.
    ''' </summary>
    Public Shared Function DecodeServiceKey(ByVal code As String, ByRef customerNumber As String, ByRef datashareNumber As String) As Boolean

        Dim ar() As String

        Dim d As String

        Dim s As String
        Try
            d = Util.Base64(code, True)
            ' Only an encrypted key is accepted: plain base64 of the numbers could be made by anyone.
            If d.StartsWith("1_") Then
                s = Cryptography.DecryptUserInfo(d.Substring(2))
            Else
                Return False
            End If

            ' A tab inside either number would produce more than two parts, so such a key is
            ' rejected.
            ar = s.Split(Chr(9))
            If Not ar.Length = 2 Then
                Return False
            End If

            customerNumber = ar(0).PadLeft(8, "0")
            datashareNumber = ar(1).PadLeft(4, "0")

            Return True
        Catch
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns the query string after the first "?", with "&amp;amp;" turned into "&amp;". If
    ''' "gclid" appears, everything from it onward is cut, along with one "&amp;" just before it, so
    ''' parameters after it are lost too. Example: "page?a=1&amp;gclid=x&amp;b=2" gives "a=1". No
    ''' "?", an empty result or any error gives "".
    ''' </summary>
    Public Shared Function GetURLParams(ByVal url As String) As String
        Try
            If url.Contains("?") Then
                Dim s As String = url.Substring(url.IndexOf("?") + 1)

                ''60471 Strip out gclid before saving
                If s.Contains("gclid") Then
                    s = s.Substring(0, s.IndexOf("gclid"))
                    If s.EndsWith("&") Then
                        s = s.Substring(0, s.Length - 1)
                    End If
                End If

                If s.Length = 0 Then
                    Return ""
                Else
                    Return s.Replace("&amp;", "&")
                End If
            End If

            Return ""
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Resolves a host name or address through DNS and returns the host name. Any failure returns
    ''' the literal text "not found", which callers must compare against instead of catching an
    ''' exception.
    ''' </summary>
    Public Shared Function DNSLookupHost(ByVal a As String) As String
        Try
            Return System.Net.Dns.GetHostEntry(a).HostName
        Catch ex As Exception
            Return "not found"
        End Try

    End Function

    ''' <summary>
    ''' Sends one message with ActiveXMessageFormatter to the named queue, applying the given
    ''' priority and recoverable flag. A Nothing or empty qName returns False without opening a
    ''' queue. Any other failure is rethrown to the caller, and the queue is closed in every case.
    ''' </summary>
    Public Shared Function SendMSMQ(ByVal body As String, ByVal label As String, ByVal qName As String, Optional ByVal priority As Integer = 3, Optional ByVal recoverable As Boolean = True) As Boolean
        'Source: BuilderConsole
        'Source: Notifier

        Dim mq As MessageQueue = Nothing
        Try
            If IsNothing(qName) OrElse qName = "" Then
                Return False
            End If

            mq = New MessageQueue
            mq.Path = qName
            Dim msg As New Message
            ' The Integer is taken as a MessagePriority value; the default 3 is
            ' MessagePriority.Normal.
            msg.Priority = priority
            ' MSMQ stores recoverable messages on disk, so they survive a restart of the queuing
            ' service.
            msg.Recoverable = recoverable
            msg.Formatter = New ActiveXMessageFormatter
            msg.Body = body
            mq.Send(msg, label)
            Return True
        Catch ex As MessageQueueException
            Throw ex
        Catch ex As System.Exception
            Throw ex
        Finally
            If Not mq Is Nothing Then
                mq.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Returns the text after the last "/", so "/app/admin/page.aspx" gives "page.aspx". A path
    ''' with no "/" comes back whole, and one ending in "/" gives "".
    ''' </summary>
    Public Shared Function PageName(ByVal requestUrlLocalPath As String) As String

        Dim s As String = requestUrlLocalPath
        Dim pos As Integer = s.LastIndexOf("/")
        If pos > -1 Then
            s = s.Substring(pos + 1, s.Length - (pos + 1))
        End If

        Return s
    End Function
    ''' <summary>
    ''' Searches the control tree below p depth first, checking each child before its descendants,
    ''' and returns the first control whose ID equals id, or Nothing. Each non-empty ID visited is
    ''' written to debug output, indented three spaces per level, which traces the search path.
    ''' </summary>
    Public Shared Function FindMyControl(ByVal p As System.Web.UI.Control, ByVal id As String, Optional ByVal indent As String = "") As System.Web.UI.Control
        If p Is Nothing Then
            Return Nothing
        End If

        Dim y As Control
        For Each y In p.Controls
            ' Concatenating "" turns a Nothing ID into "", so such a control counts as unnamed
            ' here.
            If y.ID & "" <> "" Then
                Debug.WriteLine(indent & y.ID)
            End If
            If y.ID <> id Then
                Dim r As Control = FindMyControl(y, id, "   " + indent)
                If Not r Is Nothing Then
                    Return r
                End If
            Else
                Return y
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Collects into ctls every control below p, at any depth, whose ID starts with prefix, in
    ''' depth-first order. Matches are appended to whatever ctls already holds, and an empty prefix
    ''' matches every control with a non-empty ID. Exceptions are returned as their message instead
    ''' of being thrown.
    ''' </summary>
    Public Shared Function FindMyControls(ByVal p As System.Web.UI.Control, ByVal prefix As String, ByRef ctls() As System.Web.UI.Control, Optional ByVal indent As String = "") As String
        Try
            Dim s As String = ""
            If p Is Nothing Then
                Return s
            End If

            Dim y As Control
            For Each y In p.Controls

                If y Is Nothing Then

                Else
                    If y.ID Is Nothing Then

                    Else
                        If y.ID.Length > 0 Then
                            Debug.WriteLine(indent & y.ID)
                            If y.ID.StartsWith(prefix) Then
                                Dim count As Long
                                If ctls Is Nothing Then
                                    count = 0
                                Else
                                    count = ctls.Length
                                End If
                                ' ReDim Preserve copies the array into one a slot larger. When
                                ' ctls is Nothing, count is 0 and a new one-element array is
                                ' created.
                                ReDim Preserve ctls(count)
                                ctls(count) = y
                            End If
                        End If
                    End If

                    ' Recursion happens for every control, named or not, so matches nested under
                    ' unnamed containers are still found.
                    s = FindMyControls(y, prefix, ctls, "   " + indent)
                End If

            Next
            Return s
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function


    ''' <summary>
    ''' Returns the text between the first "&lt;body...&gt;" tag and the next "&lt;/body&gt;", or
    ''' the whole input when no such pair exists. Without RegexOptions.Singleline, "." does not
    ''' match a newline. Each CRLF is therefore swapped for the marker "vbcrlf" before matching and
    ''' swapped back afterwards; a lone LF still stops the match.
    ''' </summary>
    Public Shared Function GetHTMLBody(ByVal html As String) As String
        Dim r As Match
        Dim re As Regex
        Dim p As String

        Try
            ' The lazy quantifiers stop at the first ">" after "<body" and at the first "</body>"
            ' after that.
            p = "<body.*?>(.*?)<\/body>"

            re = New Regex(p, RegexOptions.Multiline Or RegexOptions.IgnoreCase)

            r = re.Match(html.Replace(vbCrLf, "vbcrlf"))

            If r.Success Then
                Return r.Groups.Item(1).Value.Replace("vbcrlf", vbCrLf)
            End If

            Return html
        Catch ex As System.Exception

            Return html
        End Try

    End Function

    ''' <summary>
    ''' Applies the same CRLF marker technique as GetHTMLBody to the title element, but removes the
    ''' marker rather than restoring it. A title spread over lines is therefore joined with no
    ''' separator. No title gives "".
    ''' </summary>
    Public Shared Function GetHTMLTitle(ByVal html As String) As String
        Dim r As Match
        Dim re As Regex
        Dim p As String

        Try
            p = "<title.*?>(.*?)<\/title>"

            re = New Regex(p, RegexOptions.Multiline Or RegexOptions.IgnoreCase)

            r = re.Match(html.Replace(vbCrLf, "vbcrlf"))

            If r.Success Then
                Return r.Groups.Item(1).Value.Replace("vbcrlf", "")
            End If

            Return ""
        Catch ex As System.Exception

            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Returns the content attribute of the first meta tag whose name attribute equals name, or ""
    ''' otherwise. Both attributes must be in double quotes, with name before content. Example: name
    ''' "description" matches meta name="description" content="Hi" and gives "Hi". name is placed
    ''' into the pattern as written, so any regex characters in it act as pattern syntax.
    ''' </summary>
    Public Shared Function GetHTMLMeta(ByVal html As String, ByVal name As String) As String
        Dim r As Match
        Dim re As Regex
        Dim p As String

        Try
            p = "<meta.*?name=""" & name & """.*?content=""(.*?)"".*?>"

            re = New Regex(p, RegexOptions.Multiline Or RegexOptions.IgnoreCase)

            r = re.Match(html.Replace(vbCrLf, "vbcrlf"))

            If r.Success Then
                Return r.Groups.Item(1).Value.Replace("vbcrlf", "")
            End If

            Return ""
        Catch ex As System.Exception

            Return ""
        End Try

    End Function
End Class ' 'Util

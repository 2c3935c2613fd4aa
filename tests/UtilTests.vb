Imports System.Collections.Specialized
Imports Cyvonia.Core.Common

''' <summary>
''' These tests check the shared text, path, encoding and lookup helpers against worked inputs.
''' Configured values come from the settings reader that ConfiguredTest loads first.
''' </summary>
Public Class UtilTextTests
    Inherits ConfiguredTest

    <Fact>
    Public Sub CleaningKeepsOnlyTheCharactersEachFieldAllows()
        ' The control character is always dropped. The flag decides whether the tab is kept.
        Assert.Equal("ab" & vbTab & "c", Util.CleanASCII("a" & Chr(1) & "b" & vbTab & "c", True))
        Assert.Equal("abc", Util.CleanASCII("a" & Chr(1) & "b" & vbTab & "c", False))
        ' Each run of spaces, CRLF or tab collapses into one space.
        Assert.Equal("a b c", Util.TightenASCII("a  " & vbCrLf & "b" & vbTab & "c"))
        ' The address inside the angle brackets is taken and lower-cased, and the display name is
        ' dropped.
        Assert.Equal("ann@example.com", Util.CleanEMail(" Ann Lee <Ann@Example.com> "))
        ' Only the first address in a list is kept. Text without an address gives an empty string.
        Assert.Equal("bob@example.com", Util.CleanEMail("(Bob) bob@example.com, other@example.com"))
        Assert.Equal("", Util.CleanEMail("no address here"))
        ' Punctuation and spaces are removed, and the leading 1 is dropped to leave ten digits.
        Assert.Equal("5551234567", Util.CleanPhone("1 (555) 123-4567"))
        ' A short ZIP code is zero-padded to five digits. Nine digits get a hyphen after the
        ' fifth, and codes with letters pass unchanged.
        Assert.Equal("00501", Util.CleanZipCode("501"))
        Assert.Equal("12345-6789", Util.CleanZipCode("123456789"))
        Assert.Equal("1234-5678", Util.CleanZipCode("1234-5678"))
        Assert.Equal("K1A 0B1", Util.CleanZipCode("K1A 0B1"))
        ' Names are trimmed and lower-cased, and a trailing hyphen is removed.
        Assert.Equal("mary ann", Util.NormalizeName(" Mary Ann-"))
        Assert.Equal("12mainst", Util.NormalizePostalAddress("12 Main St."))
        ' Only digits are kept, so the decimal point is dropped too.
        Assert.Equal("42", Util.CleanNumber("$4.2"))
        Assert.Equal("120", Util.StripZeros("00120"))
        ' Leading zeros still count as a number, but an empty string does not.
        Assert.True(Util.IsNumber("0123"))
        Assert.False(Util.IsNumber("12a"))
        Assert.False(Util.IsNumber(""))
    End Sub

    <Fact>
    Public Sub NamesAndNumbersArePaddedAsTheFoldersExpect()
        ' The customer and job numbers are padded to 8 digits and the datashare number to 4. The
        ' first two are joined by an underscore.
        Assert.Equal("00001234_0007", Util.GetDocDirName("1234", "7"))
        Assert.Equal("00001234", Util.GetDocDirName("1234"))
        Assert.Equal("00001234_0007\jobs\00000042", Util.GetJobDirName("1234", "7", "42"))
        Assert.Equal({"00001234", "0007", "00000042"}, {Util.GetPaddedCustomerNumber("1234"), Util.GetPaddedDatashareNumber("7"), Util.GetPaddedJobNumber("42")})
        Assert.Equal("/gallery/00001234_0007", Util.GetImageGalleryPath("1234", "7"))
    End Sub

    <Fact>
    Public Sub SplittingSortingAndReplacing()
        ' An empty piece between two separators is kept. Text without the separator comes back as
        ' one piece.
        Assert.Equal({"a", "b", "", "c"}, Util.SplitByString("a::b::::c", "::"))
        Assert.Equal({"abc"}, Util.SplitByString("abc", "::"))
        Dim words As String() = {"pear", "fig", "apple", "kiwi"}
        ' The second argument is the number of elements to sort, and the array is sorted in place.
        Util.Sort(words, 4)
        Assert.Equal({"apple", "fig", "kiwi", "pear"}, words)
        Util.SortByLength(words, 4)
        ' Only lengths are checked, because the order of the two 4-letter words is not fixed.
        Assert.Equal({3, 4, 4, 5}, words.Select(Function(w) w.Length))
        Assert.Equal("x-x-x", Util.StringReplace("a-A-a", "a", "x", StringRepaceMode.CaseInsensitive))
        Assert.Equal("x-A-x", Util.StringReplace("a-A-a", "a", "x", StringRepaceMode.CaseSensitive))
        ' Case-insensitive matching lets a lower-case drive prefix replace an upper-case one.
        Assert.Equal("D:\share\x", Util.StringReplace("C:\share\x", "c:\", "D:\", StringRepaceMode.CaseInsensitive))
        Assert.Equal("\\fs1\d$\x", Util.StringReplace("\\fs1\C$\x", "\c$\", "\d$\", StringRepaceMode.CaseInsensitive))
        ' The dot is matched literally, and the parentheses are left alone.
        Assert.Equal("a-b (1)", Util.StringReplace("a.b (1)", ".", "-", StringRepaceMode.CaseSensitive))
    End Sub

    <Fact>
    Public Sub EncodingsRoundTrip()
        ' 1000 is 27×36+28, so its digits are R and S, padded to four places. Decoding accepts
        ' lower case.
        Assert.Equal("00RS", Util.ConvertBase10To36("1000"))
        Assert.Equal("1000", Util.ConvertBase36To10("rs"))
        ' 60466175 is 36^5−1, the largest five-digit base-36 value.
        Assert.Equal("ZZZZZ", Util.ConvertBase10To36("60466175"))
        Assert.Equal("60466175", Util.ConvertBase36To10("ZZZZZ"))
        Assert.Equal("aGVsbG8=", Util.Base64("hello", False))
        ' True decodes, and False encodes.
        Assert.Equal("hello", Util.Base64("aGVsbG8=", True))
        Assert.Equal("5D41402ABC4B2A76B9719D911017C592", Util.EncryptStringMD5("hello"))
        Dim customer As String = Nothing, datashare As String = Nothing
        ' Decoding returns the padded customer and datashare numbers.
        Assert.True(Util.DecodeServiceKey(Util.EncodeServiceKey("1234", "7"), customer, datashare))
        Assert.Equal({"00001234", "0007"}, {customer, datashare})
        ' A key that is not encrypted is refused.
        Assert.False(Util.DecodeServiceKey(Util.Base64("55" & vbTab & "3", False), customer, datashare))
        ' Text without a tab is refused as well.
        Assert.False(Util.DecodeServiceKey(Util.Base64("no tab", False), customer, datashare))
    End Sub

    <Fact>
    Public Sub CryptographyRoundTripsUserInfoAndEncryptsCardsForTheKeyHolder()
        Dim secret As String = Cryptography.EncryptUserInfo("1234" & vbTab & "7")
        Assert.NotEqual("1234" & vbTab & "7", secret)
        Assert.Equal("1234" & vbTab & "7", Cryptography.DecryptUserInfo(secret))
        ' Empty input gives empty output.
        Assert.Equal("", Cryptography.EncryptUserInfo(""))

        ' Only the public half is written where the helper looks for it. The private key then
        ' decrypts with PKCS#1 v1.5 padding and UTF-8.
        Using rsa As New Security.Cryptography.RSACryptoServiceProvider(1024)
            IO.Directory.CreateDirectory("customers/cert")
            IO.File.WriteAllText("customers/cert/cyvonia-key-pub.xml", rsa.ToXmlString(False))
            Dim card As String = Cryptography.EncryptCreditCard("4111111111111111")
            Assert.Equal("4111111111111111", Text.Encoding.UTF8.GetString(rsa.Decrypt(Convert.FromBase64String(card), False)))
            IO.File.Delete("customers/cert/cyvonia-key-pub.xml")
            ' Once the key file is gone, encryption gives an empty string.
            Assert.Equal("", Cryptography.EncryptCreditCard("4111111111111111"))
        End Using
    End Sub

    <Fact>
    Public Sub ConfiguredListsAndReplacements()
        Dim countries As NameValueCollection = Util.GetCountryList()
        Assert.Equal("Canada", countries("CA"))
        ' The configured list holds five countries.
        Assert.Equal(5, countries.Count)
        ' Without machine settings, both fixes return their input unchanged.
        Assert.Equal("<p>a</p>", Util.FixFreeTextBoxOutput("<p>a</p>"))
        Assert.Equal("\\fs1\docs", Util.FixUNCPath("\\fs1\docs"))
        Try
            ' Lay waits until the reader reports its new stamp, so the values are in effect before
            ' the asserts.
            MachineConfig.Lay("Common.FreeTextBox.FixOutput", "<br>=<br />|&=&amp;",
                              "Common.UNCPath.Replace.Num", "1", "Common.UNCPath.Replace.Key.0", "\\FS1\", "Common.UNCPath.Replace.Value.0", "/mnt/fs1/")
            Assert.Equal("a<br />b&c", Util.FixFreeTextBoxOutput("a<br>b&amp;c"))
            ' The upper-case key matches a lower-case path, so UNC matching ignores case.
            Assert.Equal("/mnt/fs1/docs", Util.FixUNCPath("\\fs1\docs"))
        Finally
            ' The machine file is removed even if an assert fails, so later tests see the shipped
            ' settings.
            MachineConfig.Remove()
        End Try
    End Sub

    <Fact>
    Public Sub UrlsAndHosts()
        ' The encoded ampersand is decoded and the gclid pair is dropped. A URL without a query
        ' gives an empty string.
        Assert.Equal("a=1&b=2", Util.GetURLParams("http://x/p.aspx?a=1&amp;b=2&gclid=zz"))
        Assert.Equal("", Util.GetURLParams("http://x/p.aspx"))
        Assert.Equal("p.aspx", Util.PageName("/site/p.aspx"))
        Assert.Equal("localhost", Util.DNSLookupHost("localhost"))
        ' A name under the reserved .invalid domain never resolves.
        Assert.Equal("not found", Util.DNSLookupHost("no-such-host.invalid"))
    End Sub

    <Fact>
    Public Sub ControlsAreFoundByIdAndPrefixAtAnyDepth()
        Dim page As New System.Web.UI.Control
        Dim panel As New System.Web.UI.WebControls.Panel With {.ID = "panel"}
        Dim first As New System.Web.UI.WebControls.TextBox With {.ID = "txtFirst"}
        Dim last As New System.Web.UI.WebControls.TextBox With {.ID = "txtLast"}
        page.Controls.Add(panel)
        panel.Controls.Add(first)
        page.Controls.Add(last)
        page.Controls.Add(New System.Web.UI.WebControls.Label)
        ' The search is recursive, so a control nested in the panel is found.
        Assert.Same(first, Util.FindMyControl(page, "txtFirst"))
        Assert.Null(Util.FindMyControl(page, "nothing"))
        Dim found() As System.Web.UI.Control = Nothing
        Util.FindMyControls(page, "txt", found)
        ' Every control whose ID starts with the prefix is collected in tree order. The label has
        ' no ID and is skipped.
        Assert.Equal({first, last}, found)
    End Sub
End Class

Public Class HtmlHelperTests
    Inherits ConfiguredTest

    ''' <summary>
    ''' The title spans a CRLF. The body tag is upper case and carries an attribute, which tests
    ''' case-insensitive matching.
    ''' </summary>
    Private Const Page As String = "<html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=iso-8859-1"">" & _
        "<meta name=""keywords"" content=""sale, spring""><title>Spring" & vbCrLf & "Sale</title></head><BODY class=""x"">Hello" & vbCrLf & "world</body></html>"

    <Fact>
    Public Sub PartsOfADocumentAreFound()
        Assert.Equal("Hello" & vbCrLf & "world", Util.GetHTMLBody(Page))
        ' The CRLF inside the title is removed.
        Assert.Equal("SpringSale", Util.GetHTMLTitle(Page))
        Assert.Equal("sale, spring", Util.GetHTMLMeta(Page, "keywords"))
        Assert.Equal("", Util.GetHTMLMeta(Page, "author"))
        Assert.Equal("iso-8859-1", Util.GetCharsetTag(Page))
        Assert.Contains("charset=utf-8""", Util.FixCharsetTag(Page, "iso-8859-1", "utf-8"))
        ' The top part runs up to and including the body's opening tag.
        Assert.EndsWith("<BODY class=""x"">", Util.GetDocumentHtmlTop(Page))
        Assert.Equal("</body></html>", Util.GetDocumentHtmlBottom(Page))
        ' Without a body tag, the top part ends before the text, and GetHTMLBody returns its whole
        ' input.
        Assert.Equal("<html><head></head>", Util.GetDocumentHtmlTop("<html><head></head>text"))
        Assert.Equal("no body", Util.GetHTMLBody("no body"))
    End Sub

    <Fact>
    Public Sub HtmlBecomesTextWithEachLinkFollowedByItsAddress()
        Dim text As String = Util.ConvertHTML2Text("<html><body><p>See <a href=""http://shop.example/"">our <b>shop</b></a> and <a href=""mailto:a@example.com"">mail</a>.</p><a name=""x"">anchor</a></body></html>")
        ' Each link's text is followed by its address in brackets. An anchor without an href stays
        ' plain text, and a paragraph end becomes CRLF.
        Assert.Equal("See our shop [http://shop.example/]  and mail [mailto:a@example.com] ." & vbCrLf & "anchor", text)
        text = Util.ConvertHTML2Text("<html><body><h1>Sale</h1><p>Shoes &amp; boots at <a href=""http://shop.example/a"">the shop</a>.</p><p>End<br>of sale</p></body></html>")
        ' Entities are decoded, and the heading, paragraphs and br each start a new line.
        Assert.Equal({"Sale", "Shoes & boots at the shop [http://shop.example/a] .", "End", "of sale"}, Split(text, vbCrLf))
    End Sub
End Class

Imports System.IO
Imports System.Web
Imports Cyvonia.Core.Common

''' <summary>
''' The Common calls that take an HttpServerUtility, run inside an ASP.NET application that Mono's
''' own System.Web hosting makes from a folder holding these assemblies and a web.config.
''' </summary>
Public Class AspNetTests
    Inherits ConfiguredTest

    ''' <summary>
    ''' Host is built inside the hosted application's domain by CreateApplicationHost, and
    ''' MarshalByRefObject lets the test call it through a proxy from its own domain, so only the
    ''' string array comes back.
    ''' </summary>
    Public Class Host
        Inherits MarshalByRefObject

        Public Function ScheduleAndEncrypt(ByVal card As String) As String()
            ' A SimpleWorkerRequest for a page gives an HttpContext whose Server maps paths
            ' against the site folder, and the Common calls find the job folder and the key file
            ' through that Server.
            Dim context As New HttpContext(New Hosting.SimpleWorkerRequest("default.aspx", "", New StringWriter))
            Dim scheduled As Boolean = JobsSetupUtil.CreateJobScheduleFile(42, "ann", "1234", "7", JobFiles.SampleJob(), "WEB1", context.Server, "Blast", "http://web1/")
            ' The Boolean is returned as text, next to the base64 cipher text, so the whole result
            ' is a plain string array that crosses domains.
            Return {scheduled.ToString, Cryptography.EncryptCreditCard(card, context.Server)}
        End Function
    End Class

    <Fact>
    Public Sub JobFilesAndCardKeysAreFoundThroughTheSitesPaths()
        Dim site As String = Path.Combine(Path.GetTempPath(), "site-" & Guid.NewGuid.ToString("N"))
        Dim here As String = AppDomain.CurrentDomain.BaseDirectory
        Directory.CreateDirectory(Path.Combine(site, "bin"))
        ' The hosted domain loads its assemblies from the site's bin folder, so every dll beside
        ' the test is copied there.
        For Each dll As String In Directory.GetFiles(here, "*.dll")
            File.Copy(dll, Path.Combine(site, "bin", Path.GetFileName(dll)))
        Next
        ' The web.config sends the config reader to the test's own config folder for the schema
        ' and global file, and makes the site itself the machine folder.
        File.WriteAllText(Path.Combine(site, "web.config"), "<configuration><appSettings>" & _
            "<add key=""Config.ConfigXSDFilePath"" value=""" & Path.Combine(here, "config") & """ />" & _
            "<add key=""Config.GlobalFilePath"" value=""" & Path.Combine(here, "config") & """ />" & _
            "<add key=""Config.MachineFilePath"" value=""" & site & """ /></appSettings></configuration>")
        ' Only the public half of the key is written where the encryption looks for it; the
        ' private half stays in this object so the test can decrypt.
        Using rsa As New System.Security.Cryptography.RSACryptoServiceProvider(1024)
            Directory.CreateDirectory(Path.Combine(site, "customers", "cert"))
            File.WriteAllText(Path.Combine(site, "customers", "cert", "cyvonia-key-pub.xml"), rsa.ToXmlString(False))

            Dim host = CType(Hosting.ApplicationHost.CreateApplicationHost(GetType(Host), "/", site), Host)
            Dim result As String() = host.ScheduleAndEncrypt("4111111111111111")

            Assert.Equal("True", result(0))
            ' The customer and datashare numbers appear zero-padded to eight and four digits in
            ' the folder name; Single also asserts that exactly one bw*.in file was written.
            Dim jobFile As String = Directory.GetFiles(Path.Combine(site, "customers", "00001234_0007", "flash"), "bw*.in").Single
            Assert.Contains("$subject Spring sale", File.ReadAllLines(jobFile))
            ' False selects PKCS#1 v1.5 padding rather than OAEP, and the decrypted bytes must
            ' give back the original card text.
            Assert.Equal("4111111111111111", Text.Encoding.UTF8.GetString(rsa.Decrypt(Convert.FromBase64String(result(1)), False)))
        End Using
    End Sub
End Class

Imports System.IO
Imports Cyvonia.Core.Config

''' <summary>
''' The Reader as every part uses it: the shipped cyvonia.config and configuration.xsd in config/,
''' and the test's folder as the machine folder (Tests.dll.config).
''' </summary>
Public Class ConfigTests
    Inherits ConfiguredTest

    ''' <summary>
    ''' GetInstance returns one shared reader, so a test that lays a machine file removes it in
    ''' Finally to keep the other tests' values intact.
    ''' </summary>
    Private ReadOnly Config As Reader = Reader.GetInstance()

    <Fact>
    Public Sub SettingsComeFromTheGlobalFileThenTheBuiltInDefaults()
        Assert.True(Config.Initialized)
        Assert.Equal("localhost", Config.GetSetting("Common.CyvoniaSMTPServer"))
        Assert.Equal("dbserver.example", Config.GetSetting("Database.ServerName"))
        ' False turns off the built-in defaults, and this key is found only there.
        Assert.Null(Config.GetSetting("Database.ServerName", False))
        Assert.Equal("fallback", Config.GetSetting("No.Such.Key", True, "fallback"))
        ' Spaces around the key are trimmed before lookup.
        Assert.Equal("localhost", Config.GetSetting(" Common.CyvoniaSMTPServer ", True, "fallback"))
    End Sub

    <Fact>
    Public Sub TypedGettersConvertAndFallBackToTheirDefault()
        Assert.Equal(240, Config.GetSettingInt("BlastWizard.MessageCacheFlushIntervalInMinutes"))
        Assert.Equal(240L, Config.GetSettingLong("BlastWizard.MessageCacheFlushIntervalInMinutes"))
        Assert.Equal(240.0, Config.GetSettingDouble("BlastWizard.MessageCacheFlushIntervalInMinutes"))
        Assert.True(Config.GetSettingBoolean("ListHygiene.ISPSpecificValidation.Enabled"))
        Assert.False(Config.GetSettingBoolean("BusinessObjects.Spl.SFPartnerProvider.UseSandBox"))
        Assert.Equal(7, Config.GetSettingInt("No.Such.Key", True, 7))
        Assert.Equal(8L, Config.GetSettingLong("No.Such.Key", True, 8L))
        Assert.Equal(1.5, Config.GetSettingDouble("No.Such.Key", True, 1.5))
        Assert.True(Config.GetSettingBoolean("No.Such.Key", True, True))
        ' A key that is present wins over the default passed in.
        Assert.Equal(3, Config.GetSettingInt("BlastWizard.CookieExpiryInHours", True, 7))
        Assert.Equal(3L, Config.GetSettingLong("BlastWizard.CookieExpiryInHours", True, 8L))
        Assert.Equal(3.0, Config.GetSettingDouble("BlastWizard.CookieExpiryInHours", True, 1.5))
        Assert.False(Config.GetSettingBoolean("BusinessObjects.Spl.SFPartnerProvider.UseSandBox", True, True))
        ' A value that is not a number throws InvalidCastException instead of falling back to a
        ' default.
        Assert.Throws(Of InvalidCastException)(Function() Config.GetSettingInt("Common.CyvoniaSMTPServer"))
    End Sub

    <Fact>
    Public Sub KeysLikeAPrefixComeFromTheFileElseTheDefaults()
        Assert.Equal(7, Config.GetKeysLike("ListHygiene.ISPSpecificValidation").Count)
        ' The file has BlastWizard keys, so the defaults' are not added; it has no BusinessObjects.Spl keys.
        Assert.Equal(3, Config.GetKeysLike("BlastWizard.").Count)
        Assert.Equal({"BusinessObjects.Spl.SureScripts.FirstDaySpecial", "BusinessObjects.Spl.SFPartnerProvider.UseSandBox"},
                     Config.GetKeysLike("BusinessObjects.Spl").Cast(Of String))
        ' Without the defaults, a prefix the file lacks gives an empty list.
        Assert.Empty(Config.GetKeysLike("BusinessObjects.Spl", False))
    End Sub

    <Fact>
    Public Sub AMachineFileIsLaidOverTheGlobalOneAndReloadedWhenItChanges()
        Try
            ' Lay writes a machine file in the test's folder from key and value pairs, and its
            ' values win over the global file's.
            MachineConfig.Lay("Common.CyvoniaSMTPServer", "mail.machine", "Database.ServerName", "db.machine")
            Assert.Equal("mail.machine", Config.GetSetting("Common.CyvoniaSMTPServer"))
            ' A key the machine file lacks still comes from the global file.
            Assert.Equal("validTLDs.txt", Config.GetSetting("ListHygiene.TLDFileName"))
            ' A key missing in its own section falls back to the same name under Database, or
            ' under Common: Mailer.ServerName resolves through Database.ServerName to db.machine.
            Assert.Equal("db.machine", Config.GetSettingDefaultToDB("Mailer.ServerName"))
            Assert.Equal("mail.machine", Config.GetSettingDefaultToCommon("Mailer.CyvoniaSMTPServer"))
            Assert.Equal("admin@localhost", Config.GetSettingDefaultToCommon("Mailer.AlertMailToAddress"))
            Assert.Null(Config.GetSettingDefaultToDB("Mailer.NoSuchKey"))

            ' A rewritten machine file is read again without restarting the reader.
            MachineConfig.Lay("Common.CyvoniaSMTPServer", "mail.changed")
            Assert.Equal("mail.changed", Config.GetSetting("Common.CyvoniaSMTPServer"))

            ' A file that breaks the schema (an add element without its key) is not loaded.
            File.WriteAllText("cyvonia.config.new", "<c:configuration xmlns:c=""http://www.cyvonia.com""><configdata><name key=""machine"">" & _
                "<add key=""Common.CyvoniaSMTPServer"" value=""mail.bad"" /><add kee=""Common.LogFileName"" value=""x.log"" /></name></configdata></c:configuration>")
            ' The new file is written under another name first and then moved into place, so it is
            ' never read half written.
            File.Delete("cyvonia.config")
            File.Move("cyvonia.config.new", "cyvonia.config")
            ' WaitFor polls up to three seconds for the value, and the schema-breaking file must
            ' never give it.
            Assert.NotEqual("mail.bad", MachineConfig.WaitFor("Common.CyvoniaSMTPServer", "mail.bad", 3))
        Finally
            ' Once the machine file is removed, the global value comes back.
            MachineConfig.Remove()
        End Try
        Assert.Equal("localhost", Config.GetSetting("Common.CyvoniaSMTPServer"))
    End Sub

    ''' <summary>
    ''' Calls GetInstance twice in a new domain whose program settings name this global folder, and
    ''' returns what each call gave: the SMTP setting, or the exception's type.
    ''' </summary>
    Private Shared Function TwoLoadsInADomain(ByVal globalPath As String) As String
        Dim settings As String = Path.GetTempFileName()
        File.WriteAllText(settings, "<configuration><appSettings><add key=""Config.ConfigXSDFilePath"" value=""config"" />" & _
            "<add key=""Config.GlobalFilePath"" value=""" & globalPath & """ /><add key=""Config.MachineFilePath"" value=""."" /></appSettings></configuration>")
        ' A fresh domain has its own static reader, and its settings file points the reader at the
        ' folders given here.
        Dim domain As AppDomain = AppDomain.CreateDomain("reader", Nothing, New AppDomainSetup With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = settings})
        Try
            ' DoCallBack runs LoadTwice inside the new domain, and the result comes back as a
            ' string through the domain's data slot.
            domain.DoCallBack(AddressOf LoadTwice)
            Return CStr(domain.GetData("loads"))
        Finally
            AppDomain.Unload(domain)
        End Try
    End Function

    Private Shared Sub LoadTwice()
        Dim loads As New List(Of String)
        For i As Integer = 1 To 2
            Try
                loads.Add(Reader.GetInstance().GetSetting("Common.CyvoniaSMTPServer"))
            Catch ex As Exception
                ' Recording the exception's type name lets the second call run even when the first
                ' one fails.
                loads.Add(ex.GetType.Name)
            End Try
        Next
        AppDomain.CurrentDomain.SetData("loads", String.Join(",", loads))
    End Sub

    <Fact>
    Public Sub AFailedLoadIsTriedAgainByTheNextCall()
        Assert.Equal("localhost,localhost", TwoLoadsInADomain("config"))
        ' An empty global path makes both calls throw, which shows a failed load is not kept and
        ' is tried again.
        Assert.Equal("ArgumentException,ArgumentException", TwoLoadsInADomain(""))
    End Sub

    <Fact>
    Public Sub NewDataSetReadsTheShippedConfiguration()
        Dim ds As New NewDataSet
        ds.ReadXml(Path.Combine("config", "cyvonia.config"))
        Assert.Equal(1, ds.configuration.Count)
        Assert.Equal({"Common", "ListHygiene", "BusinessObjects", "BlastWizard"}, ds.configdefinition.Cast(Of NewDataSet.configdefinitionRow).Select(Function(r) r.section))
        Assert.Equal({"Common", "ListHygiene", "BusinessObjects", "BlastWizard"}, ds.name.Cast(Of NewDataSet.nameRow).Select(Function(r) r.key))
        ' The single configdata row holds four name sections.
        Assert.Equal(4, ds.configuration(0).GetconfigdataRows()(0).GetnameRows().Length)
    End Sub
End Class

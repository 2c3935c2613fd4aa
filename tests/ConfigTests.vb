Imports System.IO
Imports Cyvonia.Core.Config

''' <summary>
''' The Reader as every part uses it: the shipped cyvonia.config and configuration.xsd in config/,
''' and the test's folder as the machine folder (Tests.dll.config).
''' </summary>
Public Class ConfigTests
    Inherits ConfiguredTest

    Private ReadOnly Config As Reader = Reader.GetInstance()

    <Fact>
    Public Sub SettingsComeFromTheGlobalFileThenTheBuiltInDefaults()
        Assert.True(Config.Initialized)
        Assert.Equal("localhost", Config.GetSetting("Common.CyvoniaSMTPServer"))
        Assert.Equal("dbserver.example", Config.GetSetting("Database.ServerName"))
        Assert.Null(Config.GetSetting("Database.ServerName", False))
        Assert.Equal("fallback", Config.GetSetting("No.Such.Key", True, "fallback"))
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
        Assert.Equal(3, Config.GetSettingInt("BlastWizard.CookieExpiryInHours", True, 7))
        Assert.Equal(3L, Config.GetSettingLong("BlastWizard.CookieExpiryInHours", True, 8L))
        Assert.Equal(3.0, Config.GetSettingDouble("BlastWizard.CookieExpiryInHours", True, 1.5))
        Assert.False(Config.GetSettingBoolean("BusinessObjects.Spl.SFPartnerProvider.UseSandBox", True, True))
        Assert.Throws(Of InvalidCastException)(Function() Config.GetSettingInt("Common.CyvoniaSMTPServer"))
    End Sub

    <Fact>
    Public Sub KeysLikeAPrefixComeFromTheFileElseTheDefaults()
        Assert.Equal(7, Config.GetKeysLike("ListHygiene.ISPSpecificValidation").Count)
        ' The file has BlastWizard keys, so the defaults' are not added; it has no BusinessObjects.Spl keys.
        Assert.Equal(3, Config.GetKeysLike("BlastWizard.").Count)
        Assert.Equal({"BusinessObjects.Spl.SureScripts.FirstDaySpecial", "BusinessObjects.Spl.SFPartnerProvider.UseSandBox"},
                     Config.GetKeysLike("BusinessObjects.Spl").Cast(Of String))
        Assert.Empty(Config.GetKeysLike("BusinessObjects.Spl", False))
    End Sub

    <Fact>
    Public Sub AMachineFileIsLaidOverTheGlobalOneAndReloadedWhenItChanges()
        Try
            MachineConfig.Lay("Common.CyvoniaSMTPServer", "mail.machine", "Database.ServerName", "db.machine")
            Assert.Equal("mail.machine", Config.GetSetting("Common.CyvoniaSMTPServer"))
            Assert.Equal("validTLDs.txt", Config.GetSetting("ListHygiene.TLDFileName"))
            Assert.Equal("db.machine", Config.GetSettingDefaultToDB("Mailer.ServerName"))
            Assert.Equal("mail.machine", Config.GetSettingDefaultToCommon("Mailer.CyvoniaSMTPServer"))
            Assert.Equal("admin@localhost", Config.GetSettingDefaultToCommon("Mailer.AlertMailToAddress"))
            Assert.Null(Config.GetSettingDefaultToDB("Mailer.NoSuchKey"))

            MachineConfig.Lay("Common.CyvoniaSMTPServer", "mail.changed")
            Assert.Equal("mail.changed", Config.GetSetting("Common.CyvoniaSMTPServer"))
        Finally
            MachineConfig.Remove()
        End Try
        Assert.Equal("localhost", Config.GetSetting("Common.CyvoniaSMTPServer"))
    End Sub

    <Fact>
    Public Sub NewDataSetReadsTheShippedConfiguration()
        Dim ds As New NewDataSet
        ds.ReadXml(Path.Combine("config", "cyvonia.config"))
        Assert.Equal(1, ds.configuration.Count)
        Assert.Equal({"Common", "ListHygiene", "BusinessObjects", "BlastWizard"}, ds.configdefinition.Cast(Of NewDataSet.configdefinitionRow).Select(Function(r) r.section))
        Assert.Equal({"Common", "ListHygiene", "BusinessObjects", "BlastWizard"}, ds.name.Cast(Of NewDataSet.nameRow).Select(Function(r) r.key))
        Assert.Equal(4, ds.configuration(0).GetconfigdataRows()(0).GetnameRows().Length)
    End Sub
End Class

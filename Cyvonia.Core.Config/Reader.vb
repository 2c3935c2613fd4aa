' Loads key/value settings from a schema-validated XML file in a required global folder, lays an
' optional file of the same name from a machine folder over it, and serves typed lookups that can
' fall back to built-in defaults. One shared instance is handed out by GetInstance, which builds
' it, fills the defaults and loads both files before returning it. After a good load, file
' watchers rebuild the whole collection on any change and swap it in only if every step succeeded.
' Load and parse failures are reported by alert mail and console output.
Imports System.IO
Imports System.Xml
Imports System.Xml.Schema
Imports System.ComponentModel
Imports System.Net.Mail
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Configuration
Imports System.Collections.Specialized

<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), ToolboxItem(False)> Public Class Reader
    Inherits System.ComponentModel.Component

#Region " local const fields "

    Private Shared m_configXSDFilePath As String
    Private Shared m_globalConfigFilePath As String
    Private Shared m_machineConfigFilePath As String
    Private Shared m_appConfigFilePath As String

    ''' <summary>
    ''' Instance fields on the single shared reader; Load points them at the folders read from the
    ''' application's appSettings.
    ''' </summary>
    Private m_globalConfigWatcher As New FileSystemWatcher
    Private m_machineConfigWatcher As New FileSystemWatcher
    Private m_appConfigWatcher As New FileSystemWatcher

    ' XML Schema related constants
    Private Const ConfigRootElementName As String = "configuration"
    Private Const ConfigDefinitionElement As String = "configdefinition"
    Private Const ConfigDataElement As String = "configdata"
    Private Const ConfigDefinitionXPath As String = ConfigRootElementName & "/" & ConfigDefinitionElement
    Private Const ConfigDataXPath As String = ConfigRootElementName & "/" & ConfigDataElement
    Private Const ConfigSectionTag As String = "section"
    ''' <summary>
    ''' Entries are the "add" elements found anywhere in a file by tag name; each one's "key" and
    ''' "value" attributes form one setting.
    ''' </summary>
    Private Const ConfigDataTag As String = "add"
    Private Const ConfigAttribKey As String = "key"
    Private Const ConfigAttribValue As String = "value"
    ''' <summary>
    ''' Both folders are searched for this same file name, and the watchers filter on it.
    ''' </summary>
    Private Const ConfigFileName As String = "cyvonia.config"
    Private Const ConfigXSDFilePath As String = "f:\CyvoniaDotNET"

    Private Const GlobalConfigFilePathDef As String = "f:\CyvoniaDotNET"
    Private Const MachineConfigFilePathDef As String = "c:\CyvoniaDotNET"
    ''' <summary>
    ''' Holds the global folder read during Load; it is Nothing until a load has read it.
    ''' </summary>
    Public ReadOnly Property globalConfigurationPath() As String
        Get
            Return m_globalConfigFilePath
        End Get
    End Property

#End Region

#Region " private instance variables "

    Private Shared m_theObject As Reader
    Private Shared m_initialized As Boolean 'TRUE if reader loaded successfully
    ''' <summary>
    ''' The first load fills this collection in place; each later reload replaces the reference with
    ''' a newly built collection.
    ''' </summary>
    Private Shared m_theConfig As New NameValueCollection 'config key-value pairs
    ''' <summary>
    ''' Filled by LoadDefaults when a reader is constructed; Set overwrites equal keys, so
    ''' rebuilding after a failed load adds no duplicates.
    ''' </summary>
    Private Shared m_theDefaults As New NameValueCollection 'default config key-value pairs

#End Region

    ''' <summary>
    ''' May be an empty string, which Load accepts and which turns off the machine folder watcher.
    ''' </summary>
    Public ReadOnly Property machineConfigurationPath() As String
        Get
            Return m_machineConfigFilePath
        End Get
    End Property

    ''' <summary>
    ''' Backed by a shared flag, so it reports the state of the one loaded reader, not of this
    ''' object alone.
    ''' </summary>
    Public ReadOnly Property Initialized() As Boolean
        Get
            Return m_initialized
        End Get
    End Property

    ''' <summary>
    ''' Callers use this character to split multi-value settings; nothing in this class splits
    ''' values itself.
    ''' </summary>
    Public Shared ReadOnly Property ConfigDelimiter() As Char
        Get
            Return ConfigSettingsDelimiter
        End Get
    End Property

    Private Const ConfigSettingsDelimiter As Char = ";"c

    ''' <summary>
    ''' Private so that instances come only from GetInstance. Defaults are loaded before Load runs
    ''' so that sendMail has its alert settings if the first load fails.
    ''' </summary>
    Private Sub New()
        m_initialized = False
        LoadDefaults()
    End Sub

    ' we will maintain a single instance of the reader object
    ' for the entire process using the Singleton Pattern

    Public Shared Function GetInstance() As Reader
        ' One thread at a time, so only one reader is ever built and loaded.
        SyncLock (GetType(Reader))
            If m_theObject Is Nothing Then
                Dim newReader As New Reader 'create a reader instance 
                newReader.Load() 'read-in config
                ' A failed or thrown load leaves no instance, so the next call builds and loads
                ' again; callers must handle a Nothing result.
                If m_initialized Then m_theObject = newReader
            End If
        End SyncLock
        Return m_theObject
    End Function

    ''' <summary>
    ''' Reads the three folder paths from appSettings and builds the collection. Only after that
    ''' succeeds does it start watching the files. A missing global path or a Nothing machine path
    ''' is alerted and rethrown to the caller of GetInstance; a bad file instead returns False.
    ''' </summary>
    Private Function Load() As Boolean
        Try
            If m_initialized Then Return True

            Dim appSettings As AppSettingsReader = New AppSettingsReader

            m_configXSDFilePath = CStr(appSettings.GetValue("Config.ConfigXSDFilePath", GetType(System.String)))
            m_globalConfigFilePath = CStr(appSettings.GetValue("Config.GlobalFilePath", GetType(System.String)))
            m_machineConfigFilePath = CStr(appSettings.GetValue("Config.MachineFilePath", GetType(System.String)))

            If m_globalConfigFilePath Is Nothing OrElse m_globalConfigFilePath = "" Then Throw New ArgumentException("Global Config File Path required")
            If m_machineConfigFilePath Is Nothing Then Throw New ArgumentException("Machine Config File Path required")

            ' Monitor locks are re-entrant, so this nests inside the lock already held by
            ' GetInstance without blocking.
            SyncLock (GetType(Reader))
                If Not Construct(m_theConfig) Then
                    m_initialized = False
                    Return False
                End If
            End SyncLock

            m_globalConfigWatcher.Path = m_globalConfigFilePath
            m_globalConfigWatcher.Filter = ConfigFileName
            ' The global file is required, so only writes to it are watched; deleting it raises
            ' nothing here.
            m_globalConfigWatcher.NotifyFilter = (IO.NotifyFilters.LastWrite Or IO.NotifyFilters.CreationTime)
            m_globalConfigWatcher.EnableRaisingEvents = True
            AddHandler m_globalConfigWatcher.Changed, New FileSystemEventHandler(AddressOf OnFileChanged)

            ' An empty machine path names no folder to watch.
            If m_machineConfigFilePath <> "" Then
                m_machineConfigWatcher.Path = m_machineConfigFilePath
                m_machineConfigWatcher.Filter = ConfigFileName
                ' The machine file is optional. Adding FileName lets creating or deleting it
                ' trigger a rebuild that includes or drops its overrides.
                m_machineConfigWatcher.NotifyFilter = (IO.NotifyFilters.FileName Or IO.NotifyFilters.LastWrite Or IO.NotifyFilters.CreationTime)
                m_machineConfigWatcher.EnableRaisingEvents = True
                AddHandler m_machineConfigWatcher.Created, New FileSystemEventHandler(AddressOf OnFileCreated)
                AddHandler m_machineConfigWatcher.Changed, New FileSystemEventHandler(AddressOf OnFileChanged)
                AddHandler m_machineConfigWatcher.Deleted, New FileSystemEventHandler(AddressOf OnFileDeleted)
            End If

            m_initialized = True

            Return True

        Catch ex As ArgumentException
            m_initialized = False
            sendMail(ex)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' The key is trimmed, and NameValueCollection lookups ignore case by default. A file value
    ''' wins unless it is Nothing or empty. For example, an empty "Common.InternalEncoding" in the
    ''' file yields the default "UTF-8". With getDefault False, a missing key returns Nothing and an
    ''' empty one returns "".
    ''' </summary>
    Public Function GetSetting(ByVal key As String, Optional ByVal getDefault As Boolean = True) As String
        'check for invalid user input....
        key = key.Trim()
        Dim aValue As String

        aValue = m_theConfig.Get(key)
        If (aValue Is Nothing OrElse aValue = "") And getDefault Then
            aValue = m_theDefaults.Get(key)
        End If
        Return aValue
    End Function

    ''' <summary>
    ''' Returns matching key names, not values, in collection order. Unlike GetSetting, the key is
    ''' not trimmed and the regex match is case-sensitive. Defaults are searched only when the
    ''' loaded files give no match at all, so the two sets are never combined. For example,
    ''' "BlastWizard" matches "BlastWizard.HomeURL".
    ''' </summary>
    Public Function GetKeysLike(ByVal key As String, Optional ByVal getDefault As Boolean = True) As StringCollection
        Dim myStringKey As String
        Dim thisKeys As NameObjectCollectionBase.KeysCollection
        Dim thisEnum As IEnumerator
        Dim thisValues As New StringCollection
        Dim myKey As String

        myKey = key
        ' The trailing "." makes "Common" match "Common.X" but not "CommonX". The key is matched
        ' as plain text.
        If Not myKey.EndsWith(".") Then myKey = myKey & "."
        myKey = Regex.Escape(myKey)

        thisKeys = m_theConfig.Keys
        thisEnum = thisKeys.GetEnumerator

        While thisEnum.MoveNext
            myStringKey = CType(thisEnum.Current, String)
            If Regex.IsMatch(myStringKey, "^" & myKey) Then
                thisValues.Add(myStringKey)
            End If
        End While

        If thisValues.Count = 0 And getDefault Then
            thisKeys = m_theDefaults.Keys
            thisEnum = thisKeys.GetEnumerator

            While thisEnum.MoveNext
                myStringKey = CType(thisEnum.Current, String)
                If Regex.IsMatch(myStringKey, "^" & myKey) Then
                    thisValues.Add(myStringKey)
                End If
            End While
        End If

        Return thisValues
    End Function

    ''' <summary>
    ''' Falls back by swapping everything before the last dot for "Database". For example, an empty
    ''' "Reports.ServerName" becomes a lookup of "Database.ServerName". Only the loaded files are
    ''' searched, never the built-in defaults.
    ''' </summary>
    Public Function GetSettingDefaultToDB(ByVal key As String) As String
        'check for invalid user input....
        Dim newKey = key
        newKey = newKey.Trim()
        Dim aValue As String

        aValue = m_theConfig.Get(newKey)
        If aValue Is Nothing OrElse aValue = "" Then
            ' Substring starts at the dot itself, so the dot stays at the front of the suffix.
            newKey = newKey.Substring(newKey.LastIndexOf("."))
            aValue = m_theConfig.Get("Database" + newKey)
        End If
        Return aValue
    End Function

    ''' <summary>
    ''' Works like GetSettingDefaultToDB but falls back to the "Common" prefix. For example,
    ''' "Jobs.InternalEncoding" is retried as "Common.InternalEncoding", again only in the loaded
    ''' files.
    ''' </summary>
    Public Function GetSettingDefaultToCommon(ByVal key As String) As String
        'check for invalid user input....
        Dim newKey = key
        newKey = newKey.Trim()
        Dim aValue As String

        aValue = m_theConfig.Get(newKey)
        If aValue Is Nothing OrElse aValue = "" Then
            newKey = newKey.Substring(newKey.LastIndexOf("."))
            aValue = m_theConfig.Get("Common" + newKey)
        End If
        Return aValue
    End Function

    ''' <summary>
    ''' VB treats a Nothing string as equal to "", so a missing key and an empty value both return
    ''' def. The lookup runs a second time to get the value it returns.
    ''' </summary>
    Public Function GetSetting(ByVal key As String, ByVal getDefault As Boolean, ByVal def As String) As String

        If GetSetting(key, getDefault) <> "" Then
            Return GetSetting(key, getDefault)
        End If

        Return def
    End Function

    ''' <summary>
    ''' Uses VB string conversion, so "True" or a number converts, a missing key gives False, and
    ''' other text throws InvalidCastException.
    ''' </summary>
    Public Function GetSettingBoolean(ByVal key As String, Optional ByVal getDefault As Boolean = True) As Boolean
        Return CType(GetSetting(key, getDefault), Boolean)
    End Function

    ''' <summary>
    ''' def covers only missing or empty values; a non-empty value that can't be converted still
    ''' throws.
    ''' </summary>
    Public Function GetSettingBoolean(ByVal key As String, ByVal getDefault As Boolean, ByVal def As Boolean) As Boolean
        If GetSetting(key, getDefault) <> "" Then
            Return CType(GetSetting(key, getDefault), Boolean)
        End If

        Return def
    End Function

    ''' <summary>
    ''' VB conversion parses the text under the current culture; a missing key gives 0.
    ''' </summary>
    Public Function GetSettingDouble(ByVal key As String, Optional ByVal getDefault As Boolean = True) As Double
        Return CType(GetSetting(key, getDefault), Double)
    End Function

    Public Function GetSettingDouble(ByVal key As String, ByVal getDefault As Boolean, ByVal def As Double) As Double
        If GetSetting(key, getDefault) <> "" Then
            Return CType(GetSetting(key, getDefault), Double)
        End If

        Return def
    End Function

    ''' <summary>
    ''' For example, the default "15" for "BlastWizard.NoofRecsPerPage" returns 15; text that isn't
    ''' a whole number throws.
    ''' </summary>
    Public Function GetSettingInt(ByVal key As String, Optional ByVal getDefault As Boolean = True) As Integer
        Return CType(GetSetting(key, getDefault), Integer)
    End Function

    Public Function GetSettingInt(ByVal key As String, ByVal getDefault As Boolean, ByVal def As Integer) As Integer
        If GetSetting(key, getDefault) <> "" Then
            Return CType(GetSetting(key, getDefault), Integer)
        End If

        Return def
    End Function

    ''' <summary>
    ''' Same rules as GetSettingInt, with the wider Long range.
    ''' </summary>
    Public Function GetSettingLong(ByVal key As String, Optional ByVal getDefault As Boolean = True) As Long
        Return CType(GetSetting(key, getDefault), Long)
    End Function

    Public Function GetSettingLong(ByVal key As String, ByVal getDefault As Boolean, ByVal def As Long) As Long
        If GetSetting(key, getDefault) <> "" Then
            Return CType(GetSetting(key, getDefault), Long)
        End If

        Return def
    End Function

    ' Construct new reader configuration:
    ' loads the global config file and merges the machine config file over it

    Private Function Construct(ByRef thisConfig As NameValueCollection) As Boolean

        ' The result is all or nothing: any failure clears the target and returns False. Load then
        ' stays uninitialized, and OnFileChanged keeps the settings already in use.
        Try
            If Not ValidateAndLoad(thisConfig, Path.Combine(m_globalConfigFilePath, ConfigFileName)) Then
                thisConfig.Clear()
                Return False
            End If

            ' If there is no machine file, the global settings are used alone; if one exists but
            ' fails to load, the whole build fails.
            If File.Exists(Path.Combine(m_machineConfigFilePath, ConfigFileName)) Then
                Dim machineConfig As New NameValueCollection
                If ValidateAndLoad(machineConfig, Path.Combine(m_machineConfigFilePath, ConfigFileName)) Then
                    Merge(thisConfig, machineConfig)
                Else
                    thisConfig.Clear()
                    Return False
                End If
            End If

            Return True

        Catch ex As Exception
            thisConfig.Clear()
            sendMail(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adds every entry in one file to the given collection. Set replaces equal keys, so the last
    ''' duplicate in a file wins. On any error the collection is cleared, the reader closed, an
    ''' alert sent and False returned.
    ''' </summary>
    Private Function ValidateAndLoad(ByRef configCollection As NameValueCollection, ByVal fileName As String) As Boolean
        'XML version of the config file
        Dim xmlConfigDoc As XmlDataDocument
        Dim xmlConfigList As XmlNodeList

        'Variables
        Dim key As String
        Dim value As String
        Dim xmlConfigElement As XmlElement
        Dim NextElement As IEnumerator

        ' Set the ValidationType and create the reader.
        Dim settings As XmlReaderSettings = New XmlReaderSettings()
        Dim cnfgStream As XmlReader = Nothing
        Dim validateStatus As Boolean = False

        Try
            validateStatus = False
            xmlConfigDoc = New XmlDataDocument

            ' Load the validating reader
            Dim sr As New XmlTextReader(fileName)
            ' Turning off DTDs and both resolvers means parsing never fetches external entities or
            ' other files.
            sr.DtdProcessing = DtdProcessing.Prohibit
            sr.XmlResolver = Nothing
            settings.XmlResolver = Nothing

            settings.ValidationType = ValidationType.Schema
            settings.Schemas.Add(Nothing, Path.Combine(m_configXSDFilePath, "configuration.xsd"))
            ' Set up validation event handler
            AddHandler settings.ValidationEventHandler, New System.Xml.Schema.ValidationEventHandler(AddressOf OnValidationError)
            cnfgStream = XmlReader.Create(sr, settings)

            ' Load the XmlDocument with the validating reader
            xmlConfigDoc.DataSet.ReadXmlSchema(Path.Combine(m_configXSDFilePath, "configuration.xsd"))
            ' Load pulls the whole file through the validating reader, so a schema error raises in
            ' OnValidationError and ends up in the Catch below.
            xmlConfigDoc.Load(cnfgStream)

            'The reader returns true when Read() is successful.
            While cnfgStream.Read()
            End While
            cnfgStream.Close()

            ' Retrieve the init params
            xmlConfigList = xmlConfigDoc.GetElementsByTagName(ConfigDataTag)

            NextElement = xmlConfigList.GetEnumerator
            While NextElement.MoveNext
                xmlConfigElement = CType(NextElement.Current, XmlElement)

                ' Get the key/value pair
                key = xmlConfigElement.GetAttribute(ConfigAttribKey)
                value = xmlConfigElement.GetAttribute(ConfigAttribValue)

                configCollection.Set(key, value)
            End While

            validateStatus = True
        Catch ex As Exception
            validateStatus = False
            configCollection.Clear()
            If cnfgStream IsNot Nothing Then cnfgStream.Close()
            sendMail(ex)
            Console.WriteLine(vbCrLf & vbTab & ex.Message)
        End Try
        Return validateStatus
    End Function

    Private Sub OnValidationError(ByVal sender As Object, ByVal args As ValidationEventArgs)
        ' A validation error is logged and fails the file's load: a first load then leaves the
        ' reader uninitialized, and a reload keeps the last good settings.
        Console.WriteLine(vbCrLf + vbTab + "Validation error: " + args.Message)
        Throw args.Exception
    End Sub

    ''' <summary>
    ''' Copies each key from the machine file over the global one, so equal keys take the machine
    ''' value and keys found only in the global file stay. For example, global "Database.ServerName"
    ''' A with machine B gives B.
    ''' </summary>
    Private Function Merge(ByRef mergeToConfig As NameValueCollection, _
                           ByVal mergeFromConfig As NameValueCollection) As Boolean
        Dim i As Integer
        Try
            If mergeFromConfig.Count <= 0 Then Return True
            If mergeToConfig.Count = 0 Then
                For i = 0 To mergeFromConfig.Count - 1
                    mergeToConfig.Set(mergeFromConfig.GetKey(i), mergeFromConfig.Get(i))
                Next
                Return True
            End If

            i = 0
            For i = 0 To mergeFromConfig.Count - 1
                mergeToConfig.Set(mergeFromConfig.GetKey(i), mergeFromConfig.Get(i))
            Next

        Catch ex As Exception
            sendMail(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs on a watcher thread. It rebuilds both files into a new collection so a half-written or
    ''' invalid file never replaces working settings. One save can raise several events, and each
    ''' one rebuilds.
    ''' </summary>
    Private Sub OnFileChanged(ByVal source As Object, ByVal e As FileSystemEventArgs)
        Dim newConfig As New NameValueCollection

        If Construct(newConfig) Then
            ' The old collection is left as it is for readers still using it.
            SyncLock (GetType(Reader))
                m_theConfig = newConfig
            End SyncLock
        End If

    End Sub

    ''' <summary>
    ''' After the machine file is deleted, the rebuild finds no machine file and falls back to the
    ''' global settings alone.
    ''' </summary>
    Private Sub OnFileDeleted(ByVal source As Object, ByVal e As FileSystemEventArgs)
        OnFileChanged(source, e)
    End Sub

    ''' <summary>
    ''' A new machine file is picked up by the same full rebuild, which merges it over the global
    ''' file.
    ''' </summary>
    Private Sub OnFileCreated(ByVal source As Object, ByVal e As FileSystemEventArgs)
        OnFileChanged(source, e)
    End Sub

    Private Sub sendMail(ByVal ex As Exception)
        ' Alert settings come from the built-in defaults, not the loaded files, so an alert can
        ' still be sent when the files are what failed. An alert that can't be sent is dropped,
        ' so nothing leaves the catch block that called this.
        Try
            Dim from As New MailAddress(m_theDefaults("Common.AlertMailFromAddress"))
            Dim [to] As New MailAddress(m_theDefaults("Common.AlertMailToAddress"))
            Using mailmsg As New MailMessage(from, [to]), smtp As New SmtpClient(m_theDefaults("Common.CyvoniaSMTPServer"))
                ' The host name from DNS tells which machine failed.
                mailmsg.Subject = "ALERT! Host: " + Dns.GetHostName() + " Cyvonia.Core.Config Component is unable to initialize itself"
                mailmsg.Body = "Error: " & ex.Message + ControlChars.CrLf + "Source: " + ex.Source + ControlChars.CrLf + "StackTrace: " + ex.StackTrace + ControlChars.CrLf
                smtp.Send(mailmsg)
            End Using
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Built-in fallbacks used by GetSetting, its typed overloads, GetKeysLike and sendMail, but
    ''' not by the DefaultToDB or DefaultToCommon lookups.
    ''' </summary>
    Private Sub LoadDefaults()
        m_theDefaults.Set("Database.ServerName", "dbserver.example")
        m_theDefaults.Set("Common.CyvoniaSMTPServer", "mail.company.example")
        m_theDefaults.Set("Common.AlertMailFromAddress", "admin@company.example")
        m_theDefaults.Set("Common.AlertMailToAddress", "admin@company.example")

        m_theDefaults.Set("ListHygiene.MailFrom", "mailverify@company.example")
        ' Non-string values are converted to text by VB on Set, so 240 is stored as "240" and
        ' False as "False", which the typed getters convert back.
        m_theDefaults.Set("BlastWizard.MessageCacheFlushIntervalInMinutes", 240)
        m_theDefaults.Set("BlastWizard.CookieExpiryInHours", 3)
        m_theDefaults.Set("BlastWizard.LogoffRedirectURL", "http://www.company.example")
        m_theDefaults.Set("BlastWizard.HomeURL", "http://www.company.example")
        m_theDefaults.Set("BlastWizard.ContactURL", "http://www.company.example/contact.shtml")
        m_theDefaults.Set("BlastWizard.NoofRecsPerPage", "15")
        m_theDefaults.Set("Common.JobRosterScriptFile", "create_roster.txt")
        m_theDefaults.Set("Common.InternalEncoding", "UTF-8")

        ' Business Object Defaults
        m_theDefaults.Set("BusinessObjects.Lists.BufSize", "100")
        m_theDefaults.Set("BusinessObjects.Spl.SureScripts.FirstDaySpecial", False)
        m_theDefaults.Set("BusinessObjects.Spl.SFPartnerProvider.UseSandBox", False)

    End Sub
End Class

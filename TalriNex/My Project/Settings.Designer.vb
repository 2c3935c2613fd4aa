Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "9.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ServiceKey() As String
            Get
                Return CType(Me("ServiceKey"), String)
            End Get
            Set(ByVal value As String)
                Me("ServiceKey") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property Upload() As Boolean
            Get
                Return CType(Me("Upload"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Upload") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property Download() As Boolean
            Get
                Return CType(Me("Download"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Download") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property Results() As Boolean
            Get
                Return CType(Me("Results"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Results") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CreateSeperateLists() As Boolean
            Get
                Return CType(Me("CreateSeperateLists"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("CreateSeperateLists") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CreateListTextFiles() As Boolean
            Get
                Return CType(Me("CreateListTextFiles"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("CreateListTextFiles") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Ask")> _
        Public Property ConflictResolution() As String
            Get
                Return CType(Me("ConflictResolution"), String)
            End Get
            Set(ByVal value As String)
                Me("ConflictResolution") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("5")> _
        Public Property MaxTransferAmount() As Integer
            Get
                Return CType(Me("MaxTransferAmount"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("MaxTransferAmount") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("01/01/1970 00:00:00")> _
        Public Property LastUploadTime() As Date
            Get
                Return CType(Me("LastUploadTime"), Date)
            End Get
            Set(ByVal value As Date)
                Me("LastUploadTime") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("01/01/1970 00:00:00")> _
        Public Property LastDownloadTime() As Date
            Get
                Return CType(Me("LastDownloadTime"), Date)
            End Get
            Set(ByVal value As Date)
                Me("LastDownloadTime") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property SelectedFolders() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("SelectedFolders"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("SelectedFolders") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property SelectedFields() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("SelectedFields"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("SelectedFields") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl), _
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:8731/Outlander/Sync.asmx")> _
        Public ReadOnly Property TalriNex_Outlander_Sync() As String
            Get
                Return CType(Me("TalriNex_Outlander_Sync"), String)
            End Get
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.TalriNex.My.MySettings
            Get
                Return Global.TalriNex.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

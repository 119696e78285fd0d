Namespace My

    ''' <summary>
    ''' The user settings: the IP history, the default and custom stores and the last browsed folder.
    ''' </summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
        Public Property lastIPAddr() As Global.System.Collections.ArrayList
            Get
                Return CType(Me("lastIPAddr"), Global.System.Collections.ArrayList)
            End Get
            Set(ByVal value As Global.System.Collections.ArrayList)
                Me("lastIPAddr") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property FileStore() As String
            Get
                Return CType(Me("FileStore"), String)
            End Get
            Set(ByVal value As String)
                Me("FileStore") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CustomFileStore() As String
            Get
                Return CType(Me("CustomFileStore"), String)
            End Get
            Set(ByVal value As String)
                Me("CustomFileStore") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property lastBrowse() As String
            Get
                Return CType(Me("lastBrowse"), String)
            End Get
            Set(ByVal value As String)
                Me("lastBrowse") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.PELRITO.My.MySettings
            Get
                Return Global.PELRITO.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

Namespace My

    ''' <summary>
    ''' MELRATRA's own settings: the receipt printer's characters per line and whether kitchen
    ''' tickets end with a paper cut.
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

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("42")> _
        Public Property register_chars() As Integer
            Get
                Return CType(Me("register_chars"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("register_chars") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property kitchen_cut() As Boolean
            Get
                Return CType(Me("kitchen_cut"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("kitchen_cut") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.MELRATRA.My.MySettings
            Get
                Return Global.MELRATRA.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

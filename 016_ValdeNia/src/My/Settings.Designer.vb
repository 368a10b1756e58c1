' The part's user setting: the language last chosen in the template picker (255 = general).
Namespace My
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        Private Shared defaultInstance As MySettings = CType(Synchronized(New MySettings), MySettings)
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property
        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("255")>
        Public Property LastDocumentLanguage() As Integer
            Get
                Return CType(Me("LastDocumentLanguage"), Integer)
            End Get
            Set(value As Integer)
                Me("LastDocumentLanguage") = value
            End Set
        End Property
    End Class
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.ValdeNia.My.MySettings
            Get
                Return Global.ValdeNia.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

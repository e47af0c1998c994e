Namespace My

    ''' <summary>
    ''' データファイルの場所 (App.config)。相対パスはプログラムのフォルダから。
    ''' </summary>
    Partial Friend NotInheritable Class MySettings

        ''' <summary>学校のデータファイル (無ければスキーマと初期データから作る)</summary>
        <Global.System.Configuration.ApplicationScopedSetting(), Global.System.Configuration.DefaultSettingValue("data/syuuan.db")>
        Public ReadOnly Property DataFile As String
            Get
                ' Returns the configured string unchanged, falling back to the
                ' DefaultSettingValue. Main, not this property, joins it with the program folder
                ' and creates the folder.
                Return CStr(Me("DataFile"))
            End Get
        End Property

        ''' <summary>固定マスタのデータファイル (無ければ固定マスタの SQL から作る)</summary>
        <Global.System.Configuration.ApplicationScopedSetting(), Global.System.Configuration.DefaultSettingValue("data/fix.db")>
        Public ReadOnly Property FixFile As String
            Get
                ' Returned unchanged like DataFile. Main combines it with the same base directory
                ' before creating the file if it is absent.
                Return CStr(Me("FixFile"))
            End Get
        End Property

    End Class

    ''' <summary>
    ''' HideModuleName lets callers write My.Settings without naming this module.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As MySettings
            Get
                ' Every caller goes through MySettings.Default, so all code reads the same
                ' settings instance.
                Return MySettings.Default
            End Get
        End Property
    End Module

End Namespace

Namespace My
    Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Public Shared ReadOnly Property [Default] As New MySettings

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("")>
        Public Property CleanFile As String
            Get
                Return CStr(Me("CleanFile"))
            End Get
            Set(value As String)
                Me("CleanFile") = value
            End Set
        End Property

        ' 0 is US, 1 is European/no-cd.
        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("0")>
        Public Property EXEVersion As Integer
            Get
                Return CInt(Me("EXEVersion"))
            End Get
            Set(value As Integer)
                Me("EXEVersion") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings As MySettings
            Get
                Return MySettings.Default
            End Get
        End Property
    End Module
End Namespace

Namespace My
    ''' <summary>
    ''' The user's settings: the folders that the open and save dialogs start in, remembered between runs.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Public Shared ReadOnly Property [Default] As MySettings = CType(Synchronized(New MySettings()), MySettings)

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("")>
        Public Property OpenFileDial() As String
            Get
                Return CType(Me("OpenFileDial"), String)
            End Get
            Set(ByVal value As String)
                Me("OpenFileDial") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("")>
        Public Property SaveFileDial() As String
            Get
                Return CType(Me("SaveFileDial"), String)
            End Get
            Set(ByVal value As String)
                Me("SaveFileDial") = value
            End Set
        End Property
    End Class

    <HideModuleName()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings As MySettings
            Get
                Return MySettings.Default
            End Get
        End Property
    End Module
End Namespace

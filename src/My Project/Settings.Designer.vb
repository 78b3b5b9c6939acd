Namespace My

    ''' <summary>
    ''' The user's settings: which QAT buttons are shown. Saved when the application shuts down.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared ReadOnly defaultInstance As MySettings = CType(Synchronized(New MySettings()), MySettings)
        Private Shared addedHandler As Boolean

        Private Shared Sub AutoSaveSettings(sender As Object, e As EventArgs)
            If My.Application.SaveMySettingsOnExit Then My.Settings.Save()
        End Sub

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                If Not addedHandler Then
                    AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                    addedHandler = True
                End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("True")>
        Public Property AppCmdNewQAT_Visible() As Boolean
            Get
                Return CBool(Me("AppCmdNewQAT_Visible"))
            End Get
            Set(ByVal value As Boolean)
                Me("AppCmdNewQAT_Visible") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("True")>
        Public Property AppCmdOpenQAT_Visible() As Boolean
            Get
                Return CBool(Me("AppCmdOpenQAT_Visible"))
            End Get
            Set(ByVal value As Boolean)
                Me("AppCmdOpenQAT_Visible") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("True")>
        Public Property AppCmdSaveAsQAT_Visible() As Boolean
            Get
                Return CBool(Me("AppCmdSaveAsQAT_Visible"))
            End Get
            Set(ByVal value As Boolean)
                Me("AppCmdSaveAsQAT_Visible") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("True")>
        Public Property AppCmdCloseQAT_Visible() As Boolean
            Get
                Return CBool(Me("AppCmdCloseQAT_Visible"))
            End Get
            Set(ByVal value As Boolean)
                Me("AppCmdCloseQAT_Visible") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As MySettings
            Get
                Return MySettings.Default
            End Get
        End Property
    End Module
End Namespace

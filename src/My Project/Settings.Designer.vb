Namespace My

    ' The user settings of Settings.settings; My.Settings.Save writes them to the user's config.
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property User_Last_BAT_File_Location() As String
            Get
                Return CType(Me("User_Last_BAT_File_Location"), String)
            End Get
            Set(ByVal value As String)
                Me("User_Last_BAT_File_Location") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property User_Last_TSV_File_Location() As String
            Get
                Return CType(Me("User_Last_TSV_File_Location"), String)
            End Get
            Set(ByVal value As String)
                Me("User_Last_TSV_File_Location") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property User_Last_X_Axis_Sel() As Integer
            Get
                Return CType(Me("User_Last_X_Axis_Sel"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("User_Last_X_Axis_Sel") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property User_Last_AH() As Double
            Get
                Return CType(Me("User_Last_AH"), Double)
            End Get
            Set(ByVal value As Double)
                Me("User_Last_AH") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.bq76PL455AQ1_GUI.My.MySettings
            Get
                Return Global.bq76PL455AQ1_GUI.My.MySettings.Default
            End Get
        End Property
    End Module

End Namespace

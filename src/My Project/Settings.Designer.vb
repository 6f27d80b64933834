Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <UserScopedSetting(), DefaultSettingValue("True")>
        Public Property isFirstRun() As Boolean
            Get
                Return CType(Me("isFirstRun"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("isFirstRun") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("Unchecked")>
        Public Property updateonstartup() As CheckState
            Get
                Return CType(Me("updateonstartup"), CheckState)
            End Get
            Set(ByVal value As CheckState)
                Me("updateonstartup") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("0")>
        Public Property ntp() As Integer
            Get
                Return CType(Me("ntp"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ntp") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property TimeDiff1() As String
            Get
                Return CType(Me("TimeDiff1"), String)
            End Get
            Set(ByVal value As String)
                Me("TimeDiff1") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property TimeDiff2() As String
            Get
                Return CType(Me("TimeDiff2"), String)
            End Get
            Set(ByVal value As String)
                Me("TimeDiff2") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property TimeDiff3() As String
            Get
                Return CType(Me("TimeDiff3"), String)
            End Get
            Set(ByVal value As String)
                Me("TimeDiff3") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property TimeDiff4() As String
            Get
                Return CType(Me("TimeDiff4"), String)
            End Get
            Set(ByVal value As String)
                Me("TimeDiff4") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property TimeDiff5() As String
            Get
                Return CType(Me("TimeDiff5"), String)
            End Get
            Set(ByVal value As String)
                Me("TimeDiff5") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property SavedTimeDiff1() As String
            Get
                Return CType(Me("SavedTimeDiff1"), String)
            End Get
            Set(ByVal value As String)
                Me("SavedTimeDiff1") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property SavedTimeDiff2() As String
            Get
                Return CType(Me("SavedTimeDiff2"), String)
            End Get
            Set(ByVal value As String)
                Me("SavedTimeDiff2") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property SavedTimeDiff3() As String
            Get
                Return CType(Me("SavedTimeDiff3"), String)
            End Get
            Set(ByVal value As String)
                Me("SavedTimeDiff3") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property SavedTimeDiff4() As String
            Get
                Return CType(Me("SavedTimeDiff4"), String)
            End Get
            Set(ByVal value As String)
                Me("SavedTimeDiff4") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property SavedTimeDiff5() As String
            Get
                Return CType(Me("SavedTimeDiff5"), String)
            End Get
            Set(ByVal value As String)
                Me("SavedTimeDiff5") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property SavedTimeDiff6() As String
            Get
                Return CType(Me("SavedTimeDiff6"), String)
            End Get
            Set(ByVal value As String)
                Me("SavedTimeDiff6") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property SavedTimeDiff7() As String
            Get
                Return CType(Me("SavedTimeDiff7"), String)
            End Get
            Set(ByVal value As String)
                Me("SavedTimeDiff7") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property SavedTimeDiff8() As String
            Get
                Return CType(Me("SavedTimeDiff8"), String)
            End Get
            Set(ByVal value As String)
                Me("SavedTimeDiff8") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property SavedTimeDiff9() As String
            Get
                Return CType(Me("SavedTimeDiff9"), String)
            End Get
            Set(ByVal value As String)
                Me("SavedTimeDiff9") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property SavedTimeDiff10() As String
            Get
                Return CType(Me("SavedTimeDiff10"), String)
            End Get
            Set(ByVal value As String)
                Me("SavedTimeDiff10") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property SavedTimeName1() As String
            Get
                Return CType(Me("SavedTimeName1"), String)
            End Get
            Set(ByVal value As String)
                Me("SavedTimeName1") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property SavedTimeName2() As String
            Get
                Return CType(Me("SavedTimeName2"), String)
            End Get
            Set(ByVal value As String)
                Me("SavedTimeName2") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property SavedTimeName3() As String
            Get
                Return CType(Me("SavedTimeName3"), String)
            End Get
            Set(ByVal value As String)
                Me("SavedTimeName3") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property SavedTimeName4() As String
            Get
                Return CType(Me("SavedTimeName4"), String)
            End Get
            Set(ByVal value As String)
                Me("SavedTimeName4") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property SavedTimeName5() As String
            Get
                Return CType(Me("SavedTimeName5"), String)
            End Get
            Set(ByVal value As String)
                Me("SavedTimeName5") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property SavedTimeName6() As String
            Get
                Return CType(Me("SavedTimeName6"), String)
            End Get
            Set(ByVal value As String)
                Me("SavedTimeName6") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property SavedTimeName7() As String
            Get
                Return CType(Me("SavedTimeName7"), String)
            End Get
            Set(ByVal value As String)
                Me("SavedTimeName7") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property SavedTimeName8() As String
            Get
                Return CType(Me("SavedTimeName8"), String)
            End Get
            Set(ByVal value As String)
                Me("SavedTimeName8") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property SavedTimeName9() As String
            Get
                Return CType(Me("SavedTimeName9"), String)
            End Get
            Set(ByVal value As String)
                Me("SavedTimeName9") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property SavedTimeName10() As String
            Get
                Return CType(Me("SavedTimeName10"), String)
            End Get
            Set(ByVal value As String)
                Me("SavedTimeName10") = value
            End Set
        End Property

    End Class

    <HideModuleName()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As MySettings
            Get
                Return MySettings.Default
            End Get
        End Property

    End Module

End Namespace

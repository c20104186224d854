Namespace My

    ''' <summary>
    ''' The user's tag cleaning choices, set in frmSettings and read by WheelTag.CleanTag.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property AutoCleanTags() As Boolean
            Get
                Return CType(Me("AutoCleanTags"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AutoCleanTags") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property TagClean_ApplyToFilename() As Boolean
            Get
                Return CType(Me("TagClean_ApplyToFilename"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("TagClean_ApplyToFilename") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property TagClean_DoReplaceChars() As Boolean
            Get
                Return CType(Me("TagClean_DoReplaceChars"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("TagClean_DoReplaceChars") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property TagClean_DoStripChars() As Boolean
            Get
                Return CType(Me("TagClean_DoStripChars"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("TagClean_DoStripChars") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property TagClean_ReplacePerc20() As Boolean
            Get
                Return CType(Me("TagClean_ReplacePerc20"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("TagClean_ReplacePerc20") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property TagClean_RemoveTrackNumbersFromTitle() As Boolean
            Get
                Return CType(Me("TagClean_RemoveTrackNumbersFromTitle"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("TagClean_RemoveTrackNumbersFromTitle") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property TagClean_SpaceHyphenSpace() As Boolean
            Get
                Return CType(Me("TagClean_SpaceHyphenSpace"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("TagClean_SpaceHyphenSpace") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property TagClean_RemoveMultiSpaces() As Boolean
            Get
                Return CType(Me("TagClean_RemoveMultiSpaces"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("TagClean_RemoveMultiSpaces") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property TagClean_ProperCasing() As Boolean
            Get
                Return CType(Me("TagClean_ProperCasing"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("TagClean_ProperCasing") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property TagClean_DoReplaceComment() As Boolean
            Get
                Return CType(Me("TagClean_DoReplaceComment"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("TagClean_DoReplaceComment") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property TagClean_CharsToReplace() As String
            Get
                Return CType(Me("TagClean_CharsToReplace"), String)
            End Get
            Set(ByVal value As String)
                Me("TagClean_CharsToReplace") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property TagClean_CharsToStrip() As String
            Get
                Return CType(Me("TagClean_CharsToStrip"), String)
            End Get
            Set(ByVal value As String)
                Me("TagClean_CharsToStrip") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property TagClean_ReplaceCommentString() As String
            Get
                Return CType(Me("TagClean_ReplaceCommentString"), String)
            End Get
            Set(ByVal value As String)
                Me("TagClean_ReplaceCommentString") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.WheelTag.My.MySettings
            Get
                Return Global.WheelTag.My.MySettings.Default
            End Get
        End Property

    End Module

End Namespace

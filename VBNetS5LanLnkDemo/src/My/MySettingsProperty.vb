Namespace My

    ''' <summary>
    ''' Hands out the shared settings instance as My.Settings.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.VBNetS5LanLnkDemo.My.MySettings
            Get
                Return Global.VBNetS5LanLnkDemo.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

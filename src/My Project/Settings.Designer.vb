Namespace My

    'The user's settings: the main window's maximized state, size and location, saved when it
    'closes.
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
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Window_Max() As Boolean
            Get
                Return CType(Me("Window_Max"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Window_Max") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("648, 484")> _
        Public Property Window_Size() As Global.System.Drawing.Size
            Get
                Return CType(Me("Window_Size"), Global.System.Drawing.Size)
            End Get
            Set(ByVal value As Global.System.Drawing.Size)
                Me("Window_Size") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")> _
        Public Property Window_Loc() As Global.System.Drawing.Point
            Get
                Return CType(Me("Window_Loc"), Global.System.Drawing.Point)
            End Get
            Set(ByVal value As Global.System.Drawing.Point)
                Me("Window_Loc") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.Image_Viewer.My.MySettings
            Get
                Return Global.Image_Viewer.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

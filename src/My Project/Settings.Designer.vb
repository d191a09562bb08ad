Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.0.0.0"),
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property GameStarted() As Boolean
            Get
                Return CType(Me("GameStarted"), Boolean)
            End Get
            Set
                Me("GameStarted") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property Night() As Integer
            Get
                Return CType(Me("Night"), Integer)
            End Get
            Set
                Me("Night") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property Stars() As Integer
            Get
                Return CType(Me("Stars"), Integer)
            End Get
            Set
                Me("Stars") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property ShowHiddenMinigame() As Boolean
            Get
                Return CType(Me("ShowHiddenMinigame"), Boolean)
            End Get
            Set
                Me("ShowHiddenMinigame") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property FullScreen() As Boolean
            Get
                Return CType(Me("FullScreen"), Boolean)
            End Get
            Set
                Me("FullScreen") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Unspecified")>
        Public Property GraphicsQuiality() As Global.System.Windows.Media.BitmapScalingMode
            Get
                Return CType(Me("GraphicsQuiality"), Global.System.Windows.Media.BitmapScalingMode)
            End Get
            Set
                Me("GraphicsQuiality") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Default")>
        Public Property RenderMode() As Global.System.Windows.Interop.RenderMode
            Get
                Return CType(Me("RenderMode"), Global.System.Windows.Interop.RenderMode)
            End Get
            Set
                Me("RenderMode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("100")>
        Public Property Brightness() As Integer
            Get
                Return CType(Me("Brightness"), Integer)
            End Get
            Set
                Me("Brightness") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property Mute() As Boolean
            Get
                Return CType(Me("Mute"), Boolean)
            End Get
            Set
                Me("Mute") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property Cheats() As Boolean
            Get
                Return CType(Me("Cheats"), Boolean)
            End Get
            Set
                Me("Cheats") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property ShowLoadingStatus() As Boolean
            Get
                Return CType(Me("ShowLoadingStatus"), Boolean)
            End Get
            Set
                Me("ShowLoadingStatus") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property SkipLoadingAssets() As Boolean
            Get
                Return CType(Me("SkipLoadingAssets"), Boolean)
            End Get
            Set
                Me("SkipLoadingAssets") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.FNAW.My.MySettings
            Get
                Return Global.FNAW.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

Namespace My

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
         Global.System.Configuration.DefaultSettingValueAttribute("Tahoma, 8.25pt")> _
        Public Property xFont() As Global.System.Drawing.Font
            Get
                Return CType(Me("xFont"), Global.System.Drawing.Font)
            End Get
            Set(ByVal value As Global.System.Drawing.Font)
                Me("xFont") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Tahoma, 12pt, style=Bold")> _
        Public Property tFont() As Global.System.Drawing.Font
            Get
                Return CType(Me("tFont"), Global.System.Drawing.Font)
            End Get
            Set(ByVal value As Global.System.Drawing.Font)
                Me("tFont") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Tahoma, 8.25pt")> _
        Public Property tDefFont() As Global.System.Drawing.Font
            Get
                Return CType(Me("tDefFont"), Global.System.Drawing.Font)
            End Get
            Set(ByVal value As Global.System.Drawing.Font)
                Me("tDefFont") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("600, 35")> _
        Public Property tSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("tSize"), Global.System.Drawing.Size)
            End Get
            Set(ByVal value As Global.System.Drawing.Size)
                Me("tSize") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("MiddleCenter")> _
        Public Property tAlign() As Global.System.Drawing.ContentAlignment
            Get
                Return CType(Me("tAlign"), Global.System.Drawing.ContentAlignment)
            End Get
            Set(ByVal value As Global.System.Drawing.ContentAlignment)
                Me("tAlign") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property WindowTitle() As String
            Get
                Return CType(Me("WindowTitle"), String)
            End Get
            Set(ByVal value As String)
                Me("WindowTitle") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property tDesc() As String
            Get
                Return CType(Me("tDesc"), String)
            End Get
            Set(ByVal value As String)
                Me("tDesc") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Control")> _
        Public Property FormColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("FormColor"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("FormColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Control")> _
        Public Property fColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("fColor"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("fColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("SteelBlue")> _
        Public Property tColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("tColor"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("tColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Transparent")> _
        Public Property tColor1() As Global.System.Drawing.Color
            Get
                Return CType(Me("tColor1"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("tColor1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Peru")> _
        Public Property tColor2() As Global.System.Drawing.Color
            Get
                Return CType(Me("tColor2"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("tColor2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("LightSteelBlue")> _
        Public Property heColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("heColor"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("heColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("SteelBlue")> _
        Public Property lineGrad() As Global.System.Drawing.Color
            Get
                Return CType(Me("lineGrad"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("lineGrad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("DimGray")> _
        Public Property tShadow() As Global.System.Drawing.Color
            Get
                Return CType(Me("tShadow"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("tShadow") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("DimGray")> _
        Public Property tLabelShadow() As Global.System.Drawing.Color
            Get
                Return CType(Me("tLabelShadow"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("tLabelShadow") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Carved01")> _
        Public Property tLabelEffect() As Global.Component_Library.CustomLabel.Effect3D
            Get
                Return CType(Me("tLabelEffect"), Global.Component_Library.CustomLabel.Effect3D)
            End Get
            Set(ByVal value As Global.Component_Library.CustomLabel.Effect3D)
                Me("tLabelEffect") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("ForwardDiagonal")> _
        Public Property tGradientStyle() As Global.Component_Library.CustomLabel.LinearGradients
            Get
                Return CType(Me("tGradientStyle"), Global.Component_Library.CustomLabel.LinearGradients)
            End Get
            Set(ByVal value As Global.Component_Library.CustomLabel.LinearGradients)
                Me("tGradientStyle") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("ForwardDiagonal")> _
        Public Property tControlsStyle() As Global.Component_Library.CustomLabel.LinearGradients
            Get
                Return CType(Me("tControlsStyle"), Global.Component_Library.CustomLabel.LinearGradients)
            End Get
            Set(ByVal value As Global.Component_Library.CustomLabel.LinearGradients)
                Me("tControlsStyle") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("SteelBlue")> _
        Public Property tSkinColor1() As Global.System.Drawing.Color
            Get
                Return CType(Me("tSkinColor1"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("tSkinColor1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("LightSteelBlue")> _
        Public Property tSkinColor2() As Global.System.Drawing.Color
            Get
                Return CType(Me("tSkinColor2"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("tSkinColor2") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.My.MySettings
            Get
                Return Global.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

Namespace My

    ' The settings the forms bind that Settings.Designer.vb does not hold.
    Partial Friend NotInheritable Class MySettings

        ''' <summary>Effect of the title label of accSanad (its designer binds lblTitle.Effect to it).</summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Ghost")> _
        Public Property tEffect3D() As Global.Component_Library.CustomLabel.Effect3D
            Get
                Return CType(Me("tEffect3D"), Global.Component_Library.CustomLabel.Effect3D)
            End Get
            Set(ByVal value As Global.Component_Library.CustomLabel.Effect3D)
                Me("tEffect3D") = value
            End Set
        End Property

    End Class

End Namespace

Namespace My

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property AweightA() As Boolean
            Get
                Return CType(Me("AweightA"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AweightA") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property QweightQ() As Boolean
            Get
                Return CType(Me("QweightQ"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("QweightQ") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property conResponsecon() As Boolean
            Get
                Return CType(Me("conResponsecon"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("conResponsecon") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property scoreEnd() As Boolean
            Get
                Return CType(Me("scoreEnd"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("scoreEnd") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property LocalHostSet() As Boolean
            Get
                Return CType(Me("LocalHostSet"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("LocalHostSet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property NoProjectsTransfer() As Boolean
            Get
                Return CType(Me("NoProjectsTransfer"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("NoProjectsTransfer") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property UserCustomProjectsFolder() As Boolean
            Get
                Return CType(Me("UserCustomProjectsFolder"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("UserCustomProjectsFolder") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property LocalHostLocation() As String
            Get
                Return CType(Me("LocalHostLocation"), String)
            End Get
            Set(ByVal value As String)
                Me("LocalHostLocation") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("C:\")> _
        Public Property SaveToFolder() As String
            Get
                Return CType(Me("SaveToFolder"), String)
            End Get
            Set(ByVal value As String)
                Me("SaveToFolder") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property mailSetUp() As String
            Get
                Return CType(Me("mailSetUp"), String)
            End Get
            Set(ByVal value As String)
                Me("mailSetUp") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property mailSent() As Integer
            Get
                Return CType(Me("mailSent"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("mailSent") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property frmQuizFeedback() As Integer
            Get
                Return CType(Me("frmQuizFeedback"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("frmQuizFeedback") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.MC_Quiz_Maker_Suite.My.MySettings
            Get
                Return Global.MC_Quiz_Maker_Suite.My.MySettings.Default
            End Get
        End Property
    End Module

End Namespace

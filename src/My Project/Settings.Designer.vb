' The settings the program keeps, written by hand in the form the settings designer gives them.
Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property PinnedToTop() As Boolean
            Get
                Return CType(Me("PinnedToTop"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("PinnedToTop") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property EffectsProfileName() As String
            Get
                Return CType(Me("EffectsProfileName"), String)
            End Get
            Set(ByVal value As String)
                Me("EffectsProfileName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property DefaultSaveDirectory() As String
            Get
                Return CType(Me("DefaultSaveDirectory"), String)
            End Get
            Set(ByVal value As String)
                Me("DefaultSaveDirectory") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("45")>
        Public Property EmptyColorR() As Integer
            Get
                Return CType(Me("EmptyColorR"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("EmptyColorR") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("45")>
        Public Property EmptyColorG() As Integer
            Get
                Return CType(Me("EmptyColorG"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("EmptyColorG") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("48")>
        Public Property EmptyColorB() As Integer
            Get
                Return CType(Me("EmptyColorB"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("EmptyColorB") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property MakeTransparent() As Boolean
            Get
                Return CType(Me("MakeTransparent"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("MakeTransparent") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property AllowMultiSelect() As Boolean
            Get
                Return CType(Me("AllowMultiSelect"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AllowMultiSelect") = value
            End Set
        End Property

    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.My.MySettings
            Get
                Return Global.My.MySettings.Default
            End Get
        End Property

    End Module

End Namespace

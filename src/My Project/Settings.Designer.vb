Namespace My

    'Opciones del usuario que repeText guarda al cerrarse y recupera al cargarse.
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property IgnoraMayus() As Boolean
            Get
                Return CType(Me("IgnoraMayus"), Boolean)
            End Get
            Set(value As Boolean)
                Me("IgnoraMayus") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property IgnoraAcentos() As Boolean
            Get
                Return CType(Me("IgnoraAcentos"), Boolean)
            End Get
            Set(value As Boolean)
                Me("IgnoraAcentos") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property ModoRepes() As Byte
            Get
                Return CType(Me("ModoRepes"), Byte)
            End Get
            Set(value As Byte)
                Me("ModoRepes") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("4")>
        Public Property NumEmpieza() As Decimal
            Get
                Return CType(Me("NumEmpieza"), Decimal)
            End Get
            Set(value As Decimal)
                Me("NumEmpieza") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("4")>
        Public Property NumTermina() As Decimal
            Get
                Return CType(Me("NumTermina"), Decimal)
            End Get
            Set(value As Decimal)
                Me("NumTermina") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("4")>
        Public Property LngMinRepes() As Decimal
            Get
                Return CType(Me("LngMinRepes"), Decimal)
            End Get
            Set(value As Decimal)
                Me("LngMinRepes") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property ConsideraDistRepes() As Boolean
            Get
                Return CType(Me("ConsideraDistRepes"), Boolean)
            End Get
            Set(value As Boolean)
                Me("ConsideraDistRepes") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("100")>
        Public Property DistRepes() As Decimal
            Get
                Return CType(Me("DistRepes"), Decimal)
            End Get
            Set(value As Decimal)
                Me("DistRepes") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property CarpetaInicio() As String
            Get
                Return CType(Me("CarpetaInicio"), String)
            End Get
            Set(value As String)
                Me("CarpetaInicio") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.Zenvito.RepeText.My.MySettings
            Get
                Return Global.Zenvito.RepeText.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

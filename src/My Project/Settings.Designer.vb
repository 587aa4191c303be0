Namespace My

    ' User-scoped settings of the Configuração screen (Settings.settings).
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("localhost")> _
        Public Property strDataSouce() As String
            Get
                Return CType(Me("strDataSouce"), String)
            End Get
            Set(ByVal value As String)
                Me("strDataSouce") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property bolAutenticaçãoSqlWindows() As Boolean
            Get
                Return CType(Me("bolAutenticaçãoSqlWindows"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("bolAutenticaçãoSqlWindows") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property bolAutenticaçãoSqlServer() As Boolean
            Get
                Return CType(Me("bolAutenticaçãoSqlServer"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("bolAutenticaçãoSqlServer") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("sa")> _
        Public Property strSqlLogin() As String
            Get
                Return CType(Me("strSqlLogin"), String)
            End Get
            Set(ByVal value As String)
                Me("strSqlLogin") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property strSqlPassword() As String
            Get
                Return CType(Me("strSqlPassword"), String)
            End Get
            Set(ByVal value As String)
                Me("strSqlPassword") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property strFicheiroBackupDBSql() As String
            Get
                Return CType(Me("strFicheiroBackupDBSql"), String)
            End Get
            Set(ByVal value As String)
                Me("strFicheiroBackupDBSql") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property strNomeEmpresa() As String
            Get
                Return CType(Me("strNomeEmpresa"), String)
            End Get
            Set(ByVal value As String)
                Me("strNomeEmpresa") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property strMoradaEmpresa() As String
            Get
                Return CType(Me("strMoradaEmpresa"), String)
            End Get
            Set(ByVal value As String)
                Me("strMoradaEmpresa") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property strCódigoPostalEmpresa() As String
            Get
                Return CType(Me("strCódigoPostalEmpresa"), String)
            End Get
            Set(ByVal value As String)
                Me("strCódigoPostalEmpresa") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property strLocalidadeEmpresa() As String
            Get
                Return CType(Me("strLocalidadeEmpresa"), String)
            End Get
            Set(ByVal value As String)
                Me("strLocalidadeEmpresa") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("40")> _
        Public Property intNúmeroHorasSemanais() As Integer
            Get
                Return CType(Me("intNúmeroHorasSemanais"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("intNúmeroHorasSemanais") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("8")> _
        Public Property intNúmeroHorasDiárias() As Integer
            Get
                Return CType(Me("intNúmeroHorasDiárias"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("intNúmeroHorasDiárias") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property sglTaxaSegSocialSócioEmpresa() As Single
            Get
                Return CType(Me("sglTaxaSegSocialSócioEmpresa"), Single)
            End Get
            Set(ByVal value As Single)
                Me("sglTaxaSegSocialSócioEmpresa") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property sglTaxaSegSocialFuncionárioEmpresa() As Single
            Get
                Return CType(Me("sglTaxaSegSocialFuncionárioEmpresa"), Single)
            End Get
            Set(ByVal value As Single)
                Me("sglTaxaSegSocialFuncionárioEmpresa") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property sglTaxaSegSocialSócio() As Single
            Get
                Return CType(Me("sglTaxaSegSocialSócio"), Single)
            End Get
            Set(ByVal value As Single)
                Me("sglTaxaSegSocialSócio") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property sglTaxaSegSocialFuncionário() As Single
            Get
                Return CType(Me("sglTaxaSegSocialFuncionário"), Single)
            End Get
            Set(ByVal value As Single)
                Me("sglTaxaSegSocialFuncionário") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property sglTaxaIRP() As Single
            Get
                Return CType(Me("sglTaxaIRP"), Single)
            End Get
            Set(ByVal value As Single)
                Me("sglTaxaIRP") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.Salários.My.MySettings
            Get
                Return Global.Salários.My.MySettings.Default
            End Get
        End Property

    End Module

End Namespace

''' <summary>
''' Keeps process-wide settings as public shared fields: SQL Server connection and login choice, a
''' backup file path, company identity, weekly and daily hour counts, and social security and tax
''' rates, readable and writable from anywhere.
''' </summary>
Module Settings
    Public strDataSouce As String
    Public strSQLConnection As String
    Public bolAutenticaçãoSqlWindows As Boolean
    Public bolAutenticaçãoSqlServer As Boolean
    Public strSqlLogin As String
    Public strSqlPassword As String
    Public strFicheiroBackupDBSql As String

    ''' <summary>
    ''' Until code assigns them, these strings are Nothing and the numeric fields are zero, as
    ''' Visual Basic module fields start with default values.
    ''' </summary>
    Public strNomeEmpresa As String
    Public strMoradaEmpresa As String
    Public strCódigoPostalEmpresa As String
    Public strLocalidadeEmpresa As String
    Public intNúmeroHorasSemanais As Integer
    Public intNúmeroHorasDiárias As Integer
    Public sglTaxaSegSocialSócioEmpresa As Single
    Public sglTaxaSegSocialFuncionárioEmpresa As Single
    Public sglTaxaSegSocialSócio As Single
    Public sglTaxaSegSocialFuncionário As Single
    Public sglTaxaIRP As Single


End Module

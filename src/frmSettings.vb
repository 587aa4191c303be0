''' <summary>
''' Configuração screen. The values are kept in My.Settings (user-scoped) and copied into the
''' Settings module, which every screen reads.
''' </summary>
Public Class frmSettings

#Region "Carregar Formulário"

    ''' <summary>
    ''' Fills each control from My.Settings, the stored values, rather than from the Settings
    ''' module, so the form shows what was last saved; if a line throws, modLog.subErro logs it and
    ''' the fields after that line are left unfilled.
    ''' </summary>
    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.cmbServidor.Text = My.Settings.strDataSouce
            ' Both radio buttons take their state from the one Windows flag, so exactly one of
            ' them is checked on load, even though a separate SQL Server flag is also stored.
            Me.rdbAutenticaçãoSqlWindows.Checked = My.Settings.bolAutenticaçãoSqlWindows
            Me.rdbAutenticaçãoSqlServer.Checked = Not My.Settings.bolAutenticaçãoSqlWindows
            Me.txbSqlLogin.Text = My.Settings.strSqlLogin
            Me.txbSqlPassword.Text = My.Settings.strSqlPassword
            Me.txbFicheiroBackupDBSql.Text = My.Settings.strFicheiroBackupDBSql

            Me.txbNomeEmpresa.Text = My.Settings.strNomeEmpresa
            Me.txbMoradaEmpresa.Text = My.Settings.strMoradaEmpresa
            Me.txbCódigoPostalEmpresa.Text = My.Settings.strCódigoPostalEmpresa
            Me.txbLocalidadeEmpresa.Text = My.Settings.strLocalidadeEmpresa

            Me.txbNúmeroHorasSemanais.Text = My.Settings.intNúmeroHorasSemanais.ToString
            Me.txbNúmeroHorasDiárias.Text = My.Settings.intNúmeroHorasDiárias.ToString

            Me.txbTaxaSegSocialSócioEmpresa.Text = My.Settings.sglTaxaSegSocialSócioEmpresa.ToString
            Me.txbTaxaSegSocialFuncionárioEmpresa.Text = My.Settings.sglTaxaSegSocialFuncionárioEmpresa.ToString
            Me.txbTaxaSegSocialSócio.Text = My.Settings.sglTaxaSegSocialSócio.ToString
            Me.txbTaxaSegSocialFuncionário.Text = My.Settings.sglTaxaSegSocialFuncionário.ToString
            Me.txbTaxaIRP.Text = My.Settings.sglTaxaIRP.ToString

            Call subActivaLogin()
        Catch ex As Exception
            Call modLog.subErro(ex)
        End Try
    End Sub

#End Region

#Region "Eventos dos controlos"

    ''' <summary>
    ''' One handler serves both radio buttons. It runs for the button being unchecked as well as for
    ''' the one being checked, and because subActivaLogin only reads the current state, running it
    ''' twice gives the same result.
    ''' </summary>
    Private Sub rdbAutenticaçãoSqlServer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbAutenticaçãoSqlServer.CheckedChanged, rdbAutenticaçãoSqlWindows.CheckedChanged
        Call subActivaLogin()
    End Sub

    ''' <summary>
    ''' Lists only each instance's Name from clsSqlServer.EnumerateServers and opens the drop-down
    ''' only when at least one server was found.
    ''' </summary>
    Private Sub btnProcurar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcurar.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Me.cmbServidor.Items.Clear()
            For Each servidor As clsSqlServer.ServerInstance In clsSqlServer.EnumerateServers()
                Me.cmbServidor.Items.Add(servidor.Name)
            Next
            If Me.cmbServidor.Items.Count > 0 Then Me.cmbServidor.DroppedDown = True
        Catch ex As Exception
            Call modLog.subErro(ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGravar.Click
        Try
            ' Validation comes first, so nothing is written to My.Settings unless every hour and
            ' rate box passes funTestaValores, and the CInt and CSng conversions below only see
            ' text it accepted.
            If Not Me.funTestaValores() Then Exit Sub

            My.Settings.strDataSouce = Me.cmbServidor.Text.Trim
            My.Settings.bolAutenticaçãoSqlWindows = Me.rdbAutenticaçãoSqlWindows.Checked
            ' Both flags are stored, each from its own radio button, but subLerConfig builds the
            ' connection string from the Windows flag alone.
            My.Settings.bolAutenticaçãoSqlServer = Me.rdbAutenticaçãoSqlServer.Checked
            My.Settings.strSqlLogin = Me.txbSqlLogin.Text.Trim
            ' The password is the only text value that is not trimmed, so leading and trailing
            ' spaces stay part of it.
            My.Settings.strSqlPassword = Me.txbSqlPassword.Text
            My.Settings.strFicheiroBackupDBSql = Me.txbFicheiroBackupDBSql.Text.Trim

            My.Settings.strNomeEmpresa = Me.txbNomeEmpresa.Text.Trim
            My.Settings.strMoradaEmpresa = Me.txbMoradaEmpresa.Text.Trim
            My.Settings.strCódigoPostalEmpresa = Me.txbCódigoPostalEmpresa.Text.Trim
            My.Settings.strLocalidadeEmpresa = Me.txbLocalidadeEmpresa.Text.Trim

            My.Settings.intNúmeroHorasSemanais = CInt(Me.txbNúmeroHorasSemanais.Text)
            My.Settings.intNúmeroHorasDiárias = CInt(Me.txbNúmeroHorasDiárias.Text)

            My.Settings.sglTaxaSegSocialSócioEmpresa = CSng(Me.txbTaxaSegSocialSócioEmpresa.Text)
            My.Settings.sglTaxaSegSocialFuncionárioEmpresa = CSng(Me.txbTaxaSegSocialFuncionárioEmpresa.Text)
            My.Settings.sglTaxaSegSocialSócio = CSng(Me.txbTaxaSegSocialSócio.Text)
            My.Settings.sglTaxaSegSocialFuncionário = CSng(Me.txbTaxaSegSocialFuncionário.Text)
            My.Settings.sglTaxaIRP = CSng(Me.txbTaxaIRP.Text)

            ' If Save throws, the catch logs it and subLerConfig never runs, so the Settings
            ' module keeps the old values while My.Settings in memory already holds the new ones.
            My.Settings.Save()

            ' The other screens read the Settings module, so they use the new values at once.
            Call subLerConfig()
        Catch ex As Exception
            Call modLog.subErro(ex)
        End Try
    End Sub

#End Region

#Region "Funções e Acções do Formulário"

    ''' <summary>
    ''' Copies My.Settings into the Settings module and composes the connection string.
    ''' </summary>
    Public Sub subLerConfig()
        ' The copy is made field by field, so a setting added to My.Settings reaches the other
        ' screens only once a line for it is added here.
        Settings.strDataSouce = My.Settings.strDataSouce
        Settings.bolAutenticaçãoSqlWindows = My.Settings.bolAutenticaçãoSqlWindows
        Settings.bolAutenticaçãoSqlServer = My.Settings.bolAutenticaçãoSqlServer
        Settings.strSqlLogin = My.Settings.strSqlLogin
        Settings.strSqlPassword = My.Settings.strSqlPassword
        Settings.strFicheiroBackupDBSql = My.Settings.strFicheiroBackupDBSql

        Settings.strNomeEmpresa = My.Settings.strNomeEmpresa
        Settings.strMoradaEmpresa = My.Settings.strMoradaEmpresa
        Settings.strCódigoPostalEmpresa = My.Settings.strCódigoPostalEmpresa
        Settings.strLocalidadeEmpresa = My.Settings.strLocalidadeEmpresa
        Settings.intNúmeroHorasSemanais = My.Settings.intNúmeroHorasSemanais
        Settings.intNúmeroHorasDiárias = My.Settings.intNúmeroHorasDiárias

        Settings.sglTaxaSegSocialSócioEmpresa = My.Settings.sglTaxaSegSocialSócioEmpresa
        Settings.sglTaxaSegSocialFuncionárioEmpresa = My.Settings.sglTaxaSegSocialFuncionárioEmpresa
        Settings.sglTaxaSegSocialSócio = My.Settings.sglTaxaSegSocialSócio
        Settings.sglTaxaSegSocialFuncionário = My.Settings.sglTaxaSegSocialFuncionário
        Settings.sglTaxaIRP = My.Settings.sglTaxaIRP

        ' The database name Salários is fixed; only the server and the credentials vary. For
        ' example, server SRV with Windows authentication gives Data Source=SRV;Initial
        ' Catalog=Salários;Integrated Security=True.
        Settings.strSQLConnection = "Data Source=" & Settings.strDataSouce & ";Initial Catalog=Salários;"
        If Settings.bolAutenticaçãoSqlWindows Then
            Settings.strSQLConnection &= "Integrated Security=True"
        Else
            ' With the Windows flag False, login L and password P give Data Source=SRV;Initial
            ' Catalog=Salários;User ID=L;Password=P, with no trailing separator.
            Settings.strSQLConnection &= "User ID=" & Settings.strSqlLogin & ";Password=" & Settings.strSqlPassword
        End If
    End Sub

    ''' <summary>
    ''' Login and password apply to SQL Server authentication alone.
    ''' </summary>
    Private Sub subActivaLogin()
        ' Disabled boxes keep their text, so a login typed earlier is still saved by
        ' btnGravar_Click when Windows authentication is chosen.
        Me.txbSqlLogin.Enabled = Me.rdbAutenticaçãoSqlServer.Checked
        Me.txbSqlPassword.Enabled = Me.rdbAutenticaçãoSqlServer.Checked
    End Sub

    ''' <summary>
    ''' Hours must be whole numbers above 0 and rates numbers of 0 or more.
    ''' </summary>
    Private Function funTestaValores() As Boolean
        Try
            ' Each hours box must parse as a number, equal its own integer part and exceed 0. For
            ' example, 8 passes, a value with a fraction fails the integer test, and 0 fails the
            ' last test. OrElse stops at the first failure, so Convert.ToDecimal never sees
            ' non-numeric text. Only the first failing box is reported.
            For Each txbHoras As TextBox In New TextBox() {Me.txbNúmeroHorasSemanais, Me.txbNúmeroHorasDiárias}
                If Not IsNumeric(txbHoras.Text) OrElse Convert.ToDecimal(txbHoras.Text) <> Int(Convert.ToDecimal(txbHoras.Text)) OrElse Convert.ToDecimal(txbHoras.Text) <= 0 Then
                    MsgBox("O número de horas (" & txbHoras.Text & ") tem que ser um número inteiro superior a 0!")
                    Return False
                End If
            Next

            For Each txbTaxa As TextBox In New TextBox() {Me.txbTaxaSegSocialSócioEmpresa, Me.txbTaxaSegSocialFuncionárioEmpresa, Me.txbTaxaSegSocialSócio, Me.txbTaxaSegSocialFuncionário, Me.txbTaxaIRP}
                If Not funTestaValorNãoNegativo(txbTaxa.Text, "da taxa ") Then Return False
            Next

            Return True

        Catch ex As Exception
            ' Any exception raised while checking is logged and counts as a failure, so
            ' btnGravar_Click saves nothing.
            modLog.subErro(ex)
            Return False
        End Try
    End Function

#End Region

End Class

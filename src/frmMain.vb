''' <summary>
''' Main menu form whose buttons each open another form of the program modelessly through that
''' form's default instance, so clicking a button again reuses the form that is already open instead
''' of creating a second one.
''' </summary>
Public Class frmMain

    Private Sub btnEditarFuncionários_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditarFuncionários.Click
        'Shows the form to edit the employees
        frmEditarFuncionários.Show()
        ' Show does nothing new on a form that is already visible, so Focus is what brings the
        ' existing window forward on repeated clicks.
        frmEditarFuncionários.Focus()
    End Sub

    Private Sub btnEditarMês_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditarMês.Click
        'Shows the form to edit the month of salaries
        frmMês.Show()
        frmMês.Focus()
    End Sub

    Private Sub btnEditarHorasExtras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditarHorasExtras.Click
        'Shows the form to edit the extra hours
        frmHorasExtras.Show()
        frmHorasExtras.Focus()
    End Sub

    Private Sub btnRecibosVencimento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecibosVencimento.Click
        'Shows the form to edit the salary reports to be printed
        frmRecibosVencimento.Show()
        frmRecibosVencimento.Focus()
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Load the configurations on startup
        Try
            ' Runs before the main form is first shown. Touching frmSettings creates its default
            ' instance without displaying it, so btnSettings later opens the same instance.
            frmSettings.subLerConfig()
        Catch ex As Exception
            ' Any failure while reading the settings goes to the log module and is swallowed here,
            ' so the main form still opens.
            modLog.subErro(ex)
        End Try
    End Sub

    Private Sub btnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettings.Click
        'Shows the form to edit settings
        frmSettings.Show()
        frmSettings.Focus()
    End Sub

    Private Sub btnRetençãoImpostos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetençãoImpostos.Click
        ' Like the buttons above, Show opens the form without blocking the menu, and Focus brings
        ' it forward if it was already open.
        frmDeclaraçãoRetençãoImpostos.Show()
        frmDeclaraçãoRetençãoImpostos.Focus()
    End Sub

    Private Sub btnDeclaraçãoIRS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeclaraçãoIRS.Click
        frmDeclaraçãoDescontosIRS.Show()
        frmDeclaraçãoDescontosIRS.Focus()
    End Sub

    Private Sub btnSobre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSobre.Click
        frmAbout.Show()
        frmAbout.Focus()
    End Sub

    Private Sub btnRendas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRendas.Click
        frmRendas.Show()
        frmRendas.Focus()
    End Sub

    Private Sub btnFérias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFérias.Click
        MsgBox("Em desenvolvimento!")
    End Sub
End Class

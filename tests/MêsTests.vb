''' <summary>
''' Tests the monthly record form. It covers the defaults for a new month, saving and reloading the
''' typed values, the IRS rate stored as a fraction, the Christmas subsidy kept as month 13 apart
''' from the ordinary months, the button states after a month change, and the refusal of a zero day
''' count. The employee node is reselected after each save so the fields come back from the
''' database.
''' </summary>
Public Class MêsTests

    <Fact>
    Public Sub MêsGravadoVoltaAAparecerESubsídioDeNatalÀParte()
        Bd.Funcionário(501, "Helena Mensal")
        Dim frm As frmMês = Ui.Abrir(Function(m) m.btnEditarMês, Function() Salários.My.MyProject.Forms.frmMês)
        ' Selects the employee by node text under the first root node; it is called again after
        ' saves to reload the record.
        Dim selecciona As Action = Sub() frm.tvwFuncionários.SelectedNode = frm.tvwFuncionários.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Helena Mensal")

        Ui.Correr(Sub()
                      frm.calMês.SelectDate(New Date(2021, 4, 1))
                      selecciona()
                  End Sub)
        ' A new month: 30 days and April 2021's working days (Sexta-Feira Santa on the 2nd).
        Assert.Equal("30", Ui.Valor(Function() frm.txbDiasMês.Text))
        ' April 2021 has 22 weekdays. 2 April is Good Friday, and 25 April falls on a Sunday,
        ' which leaves 21.
        Assert.Equal("21", Ui.Valor(Function() frm.txbDiasSubRefeição.Text))

        Ui.Correr(Sub()
                      frm.txbDiasBaixa.Text = "0"
                      frm.txbDiasFérias.Text = "2"
                      frm.txbDiasFaltas.Text = "1"
                      ' The values are typed with a comma decimal separator and are expected back
                      ' exactly as typed.
                      frm.txbVencimentoBase.Text = "950,5"
                      frm.txbSubRefeição.Text = "4,77"
                      frm.txbTaxaIRS.Text = "11,5"
                      frm.btnGravar.PerformClick()
                      ' Moving to the root node and back makes the form reload the saved record
                      ' instead of keeping the typed text.
                      frm.tvwFuncionários.SelectedNode = frm.tvwFuncionários.Nodes(0)
                      selecciona()
                  End Sub)
        Assert.Equal({"30", "0", "2", "1", "950,5", "21", "4,77", "11,5"}, Ui.Valor(Function() New String() {frm.txbDiasMês.Text, frm.txbDiasBaixa.Text, frm.txbDiasFérias.Text, frm.txbDiasFaltas.Text, frm.txbVencimentoBase.Text, frm.txbDiasSubRefeição.Text, frm.txbSubRefeição.Text, frm.txbTaxaIRS.Text}))
        ' 11,5 typed in the form is stored as 0.115.
        Assert.Equal(0.115F, Bd.Linhas("SELECT TaxaIRS FROM Mês WHERE NúmeroFuncionário=501 AND Ano=2021 AND Mês=4").Rows(0)(0))

        Ui.Correr(Sub() frm.btnSubsídioNatal.PerformClick())
        ' The subsidy opens as a fresh record: 30 days, no meal-allowance days and an empty base
        ' salary.
        Assert.Equal({"30", "0", ""}, Ui.Valor(Function() New String() {frm.txbDiasMês.Text, frm.txbDiasSubRefeição.Text, frm.txbVencimentoBase.Text}))
        ' Zeroes the day and meal fields, sets the base salary, and saves with the given IRS rate
        ' typed as a percentage.
        Dim gravaComTaxa As Action(Of String) = Sub(strTaxa)
                                                    For Each txb As TextBox In New TextBox() {frm.txbDiasBaixa, frm.txbDiasFérias, frm.txbDiasFaltas, frm.txbSubRefeição}
                                                        txb.Text = "0"
                                                    Next
                                                    frm.txbVencimentoBase.Text = "950,5"
                                                    frm.txbTaxaIRS.Text = strTaxa
                                                    frm.btnGravar.PerformClick()
                                                End Sub
        Ui.Correr(Sub()
                      gravaComTaxa("10")
                      frm.calMês.SelectDate(New Date(2021, 5, 1))
                  End Sub)
        ' A month change goes back to the month: its buttons and its record.
        Assert.Equal({False, True, True}, Ui.Valor(Function() New Boolean() {frm.btnMêsCorrente.Enabled, frm.btnSubsídioFérias.Enabled, frm.btnSubsídioNatal.Enabled}))
        ' Saving May after the subsidy shows that the subsidy save did not replace the ordinary
        ' month.
        Ui.Correr(Sub()
                      selecciona()
                      gravaComTaxa("12")
                  End Sub)
        Dim dt As DataTable = Bd.Linhas("SELECT Mês, TaxaIRS FROM Mês WHERE NúmeroFuncionário=501 AND Ano=2021 ORDER BY Mês")
        ' The subsidy is stored as month 13 of 2021, next to April and May.
        Assert.Equal({4, 5, 13}, dt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("Mês"))).ToArray())
        ' Each record keeps its own rate: 11,5, 12 and 10 typed give 0.115, 0.12 and 0.1.
        Assert.Equal({0.115F, 0.12F, 0.1F}, dt.Rows.Cast(Of DataRow).Select(Function(r) CSng(r("TaxaIRS"))).ToArray())
    End Sub

    <Fact>
    Public Sub DiasDoMêsZeroÉRecusado()
        Bd.Funcionário(502, "Ivo Mensal")
        Dim frm As frmMês = Ui.Abrir(Function(m) m.btnEditarMês, Function() Salários.My.MyProject.Forms.frmMês)
        Ui.Mensagens.Clear()
        Ui.Correr(Sub()
                      frm.calMês.SelectDate(New Date(2021, 5, 1))
                      frm.tvwFuncionários.SelectedNode = frm.tvwFuncionários.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Ivo Mensal")
                      For Each txb As TextBox In New TextBox() {frm.txbDiasBaixa, frm.txbDiasFérias, frm.txbDiasFaltas, frm.txbVencimentoBase, frm.txbSubRefeição, frm.txbTaxaIRS}
                          txb.Text = "0"
                      Next
                      ' Every other field is valid, so the day count of 0 is the only thing being
                      ' refused.
                      frm.txbDiasMês.Text = "0"
                      frm.btnGravar.PerformClick()
                  End Sub)
        Assert.Contains("O número de dias do mês tem que ser superior a 0!", Ui.Mensagens)
        ' The refusal leaves no Mês row for the employee.
        Assert.Empty(Bd.Linhas("SELECT * FROM Mês WHERE NúmeroFuncionário=502").Rows)
    End Sub

End Class

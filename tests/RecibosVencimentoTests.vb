''' <summary>
''' Tests the pay slip form. It checks the computed slip columns for a month, the single printed
''' page, and the TotalMês row written on print, which the IRS declaration then lists. It also
''' checks that the Christmas subsidy is printed as month 13 without the month's overtime, and that
''' printing with no employee ticked is refused.
''' </summary>
Public Class RecibosVencimentoTests

    <Fact>
    Public Sub ReciboCalculadoEImpressoFicaNaDeclaraçãoDoAno()
        ' The employee rate is set here because the expected Social Security figure of 111.1
        ' depends on it.
        Settings.sglTaxaSegSocialFuncionárioEmpresa = 11
        Bd.Funcionário(601, "Inês Recibo")
        ' 1040 a month gives an hour value of 6 (1040 × 12 / 40 / 52), which prices both the
        ' overtime and the one day's absence.
        Bd.Mês(601, 2019, 7, 1040, 1, 20, 5, 0.1)
        Bd.Mês(601, 2019, 13, 1040, 0, 0, 0, 0.1)
        Bd.Executar("INSERT INTO HorasExtras VALUES (601, 2019, 7, 10, 2, 6, 0.5)")
        Dim frm As frmRecibosVencimento = Ui.Abrir(Function(m) m.btnRecibosVencimento, Function() Salários.My.MyProject.Forms.frmRecibosVencimento)

        Ui.Correr(Sub() frm.calMês.SelectDate(New Date(2019, 7, 1)))
        ' Reads the 11 columns that start at the base-salary column, in grid order, so the column
        ' order must match esperados.
        Dim valores As Single() = Ui.Valor(Function() Enumerable.Range(frm.colVencimentoBase.Index, 11).Select(Function(i) CSng(frm.dgvRecibos.Rows(0).Cells(i).Value)).ToArray())
        Assert.Equal(1, Ui.Valor(Function() frm.dgvRecibos.Rows.Count))
        ' Base, overtime 2 x 6 x 1,5, meal 20 x 5, one day's absence 8 x 6, gross, subject,
        ' Social Security 11 %, its deduction, IRS rate, IRS (whole euros), net.
        Dim esperados As Single() = {1040, 18, 100, 48, 1110, 1010, 0.11, 111.1, 0.1, 101, 897.9}
        For i As Integer = 0 To esperados.Length - 1
            ' Compared to 3 decimal places, because the values are Single.
            Assert.Equal(esperados(i), valores(i), 3)
        Next

        Ui.Páginas.Clear()
        Ui.Correr(Sub() frm.btnImprimir.PerformClick())
        Assert.Equal({1}, Ui.Páginas.ToArray())
        Dim dt As DataTable = Bd.Linhas("SELECT * FROM TotalMês WHERE NúmeroFuncionário=601 AND Ano=2019")
        Assert.Equal(1, dt.Rows.Count)
        ' The month is converted to Single so that all four values fit one Single array.
        Assert.Equal({7.0F, 1010.0F, 0.1F, 101.0F}, {CSng(dt.Rows(0)("Mês")), dt.Rows(0)("SujeitoDescontos"), dt.Rows(0)("TaxaIRS"), dt.Rows(0)("DescontoIRS")})

        Dim frmIRS As frmDeclaraçãoDescontosIRS = Ui.Abrir(Function(m) m.btnDeclaraçãoIRS, Function() Salários.My.MyProject.Forms.frmDeclaraçãoDescontosIRS)
        ' The declaration lists Inês only from the TotalMês row that printing just wrote.
        Ui.Correr(Sub() frmIRS.calMês.SelectDate(New Date(2019, 7, 1)))
        Assert.Contains("Inês Recibo", Ui.Valor(Function() frmIRS.dgvFuncionários.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(frmIRS.colNomeFuncionário.Index).Value)).ToList()))

        Ui.Correr(Sub()
                      frm.btnSubsídioNatal.PerformClick()
                      frm.btnImprimir.PerformClick()
                      frm.btnMêsCorrente.PerformClick()
                  End Sub)
        ' Printing the subsidy adds a second TotalMês row as month 13, beside July's.
        Assert.Equal({7, 13}, Bd.Linhas("SELECT Mês FROM TotalMês WHERE NúmeroFuncionário=601 AND Ano=2019 ORDER BY Mês").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray())
        ' July's overtime is not part of the Christmas bonus.
        Assert.Equal(1040.0F, Bd.Linhas("SELECT SujeitoDescontos FROM TotalMês WHERE NúmeroFuncionário=601 AND Ano=2019 AND Mês=13").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub SemFuncionárioMarcadoNãoImprime()
        ' No employee data is seeded for January 2018, so no row is ticked.
        Dim frm As frmRecibosVencimento = Ui.Abrir(Function(m) m.btnRecibosVencimento, Function() Salários.My.MyProject.Forms.frmRecibosVencimento)
        Ui.Mensagens.Clear()
        Ui.Páginas.Clear()
        Ui.Correr(Sub()
                      frm.calMês.SelectDate(New Date(2018, 1, 1))
                      frm.btnImprimir.PerformClick()
                  End Sub)
        ' Exactly one message, and no preview was opened.
        Assert.Equal({"Tem que ter activo pelo menos um funcionário na tabela"}, Ui.Mensagens.ToArray())
        Assert.Empty(Ui.Páginas)
    End Sub

End Class

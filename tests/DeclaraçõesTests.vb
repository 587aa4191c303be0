''' <summary>
''' Tests the monthly tax withholding declaration and the annual IRS declaration by driving the real
''' forms on the UI thread. Each test seeds employees, monthly records, overtime, rents or TotalMês
''' rows through Bd. It opens the form from the main menu with Ui.Abrir, picks a month on the
''' calendar, and reads back grid cells, total texts and the page counts that Ui.Páginas records for
''' each closed preview. The withholding tests go through funAbrir, so their expected figures depend
''' on the rates it writes to Settings first. Each test uses employee numbers and months of its own.
''' </summary>
Public Class DeclaraçãoRetençãoImpostosTests

    Private Shared Function funAbrir() As frmDeclaraçãoRetençãoImpostos
        ' The rates are written before the form opens: 11 % for an employee, 20 % for a partner,
        ' 25 % for IRP. The expected 0.11 and 0.2 rates and the 100 € IRP on a 400 € rent come
        ' from these values.
        Settings.sglTaxaSegSocialFuncionárioEmpresa = 11
        Settings.sglTaxaSegSocialSócioEmpresa = 20
        Settings.sglTaxaIRP = 25
        Return Ui.Abrir(Function(m) m.btnRetençãoImpostos, Function() Salários.My.MyProject.Forms.frmDeclaraçãoRetençãoImpostos)
    End Function

    Private Shared Function funLinhas(ByVal dgv As DataGridView) As List(Of DataGridViewRow)
        ' The grid's placeholder new row is filtered out, so the counts and indexes below see only
        ' data rows; the grid is read on the UI thread through Ui.Valor.
        Return Ui.Valor(Function() dgv.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).ToList())
    End Function

    <Fact>
    Public Sub MêsComHorasExtrasERendasESubsídioSemRendas()
        ' The third argument "Sim" fills the sócio column, and that is what gives Eva the 20 %
        ' rate asserted below.
        Bd.Funcionário(301, "Daniel Retenção")
        Bd.Funcionário(302, "Eva Retenção", "Sim")
        ' The arguments are employee, year, month, salary, absence days, meal-allowance days, meal
        ' value and IRS rate. Month 13 is the record that btnSubsídioNatal shows later, and only
        ' Daniel has one.
        Bd.Mês(301, 2023, 5, 1000, 0, 20, 5, 0.1)
        Bd.Mês(302, 2023, 5, 2000, 1, 0, 0, 0.2)
        Bd.Mês(301, 2023, 13, 1000, 0, 0, 0, 0.1)
        ' Day 10, 2 hours, at an hour value of 6 and 50 %, which gives the 18 € of overtime in
        ' Daniel's 1018.
        Bd.Executar("INSERT INTO HorasExtras VALUES (301, 2023, 5, 10, 2, 6, 0.5)")
        ' At the 25 % IRP rate, the 400 € rent gives the 100 € IRP total and the single IRP row
        ' asserted below.
        Bd.Executar("INSERT INTO Rendas VALUES (2023, 5, 'Loja', 400)")
        Dim frm As frmDeclaraçãoRetençãoImpostos = funAbrir()

        ' Picking any day of May loads that month into both grids and the totals.
        Ui.Correr(Sub() frm.calMês.SelectDate(New Date(2023, 5, 1)))

        Dim linhas As List(Of DataGridViewRow) = funLinhas(frm.dgvDadosIRS)
        Assert.Equal({"Daniel Retenção", "Eva Retenção"}, linhas.Select(Function(r) CStr(r.Cells(frm.colDadosIRSNomeFuncionário.Index).Value)).ToArray())
        ' 1000 + 2 h x 6 x 1,5 of overtime; the meal allowance is not subject.
        Assert.Equal(1018.0F, linhas(0).Cells(frm.colDadosIRSSujeitoDescontos.Index).Value)
        ' 10 % of 1018 is 101.8, and the grid holds 101: IRS is kept in whole euros.
        Assert.Equal(101.0F, linhas(0).Cells(frm.colDadosIRSDescontoIRS.Index).Value)
        ' The Social Security rate is shown as a fraction, 11 % as 0.11.
        Assert.Equal(0.11F, linhas(0).Cells(frm.colDadosIRSTaxaSegSocial.Index).Value)
        ' A day's absence is 8 hours at 2000 x 12 / 40 / 52; the partner's rate applies.
        Assert.Equal(2000 - 8 * (2000.0F * 12 / (40 * 52)), CSng(linhas(1).Cells(frm.colDadosIRSSujeitoDescontos.Index).Value), 2)
        ' 20 % of 1907.69 is 381.54, kept as 381.
        Assert.Equal(381.0F, linhas(1).Cells(frm.colDadosIRSDescontoIRS.Index).Value)
        Assert.Equal(0.2F, linhas(1).Cells(frm.colDadosIRSTaxaSegSocial.Index).Value)
        ' 101 + 381 = 482. The expected text is formatted with the same pattern under the current
        ' culture, so the separators match the form's.
        Assert.Equal(482.0F.ToString("#,##0.00 €"), Ui.Valor(Function() frm.txbTotalDescontoIRS.Text))
        ' Seg. Social: each row at its own rate, 1018 x 11 % + 1907,69 x 20 %.
        Assert.Equal((111.98F + 381.54F).ToString("#,##0.00 €"), Ui.Valor(Function() frm.txbTotalDescontoSegSocial.Text))
        ' 400 € of rent at 25 %.
        Assert.Equal(100.0F.ToString("#,##0.00 €"), Ui.Valor(Function() frm.txbTotalDescontoIRP.Text))
        Assert.Single(funLinhas(frm.dgvDadosIRP))

        ' Switches the form to month 13. Only Daniel has a month-13 record, so one row remains.
        Ui.Correr(Sub() frm.btnSubsídioNatal.PerformClick())
        linhas = funLinhas(frm.dgvDadosIRS)
        Assert.Single(linhas)
        Assert.Equal(13, linhas(0).Cells(frm.colDadosIRSMês.Index).Value)
        ' The calendar's month overtime is not part of the subsidy.
        Assert.Equal(1000.0F, linhas(0).Cells(frm.colDadosIRSSujeitoDescontos.Index).Value)
        ' The rent belongs to May alone, so the subsidy has no IRP row and a zero IRP total.
        Assert.Empty(funLinhas(frm.dgvDadosIRP))
        Assert.Equal(0.0F.ToString("#,##0.00 €"), Ui.Valor(Function() frm.txbTotalDescontoIRP.Text))
        ' Returns the form to the calendar's month. The form is the project's default instance,
        ' which funAbrir returns again in the other tests.
        Ui.Correr(Sub() frm.btnMêsCorrente.PerformClick())
    End Sub

    <Fact>
    Public Sub ImprimeUmÚnicoFuncionárioEmCadaCópia()
        ' A single employee with a June record, so the IRS grid and each copy hold one row.
        Bd.Funcionário(303, "Fábio Único")
        Bd.Mês(303, 2023, 6, 900, 0, 0, 0, 0.1)
        Dim frm As frmDeclaraçãoRetençãoImpostos = funAbrir()

        ' Contabilidade and Arquivo, one page each.
        Assert.Equal({2}, funPáginas(frm, New Date(2023, 6, 1), True))
        ' Printing leaves the grid with its one row.
        Assert.Single(funLinhas(frm.dgvDadosIRS))
    End Sub

    <Fact>
    Public Sub UmaTabelaIRSDeMaisDeUmaPáginaTerminaComAsRendas()
        ' Forty employees, numbered 310 to 349, each with a September 2023 record of 900 at 10 %.
        For intNúmero As Integer = 310 To 349
            Bd.Funcionário(intNúmero, "Retenção " & intNúmero)
            Bd.Mês(intNúmero, 2023, 9, 900, 0, 0, 0, 0.1)
        Next
        Bd.Executar("INSERT INTO Rendas VALUES (2023, 9, 'Armazém', 500)")

        ' Forty employees fill the first page; the rest, the rents and the totals take the second.
        Assert.Equal({2}, funPáginas(funAbrir(), New Date(2023, 9, 1), False))
    End Sub

    ''' <summary>Prints the month of datMês, Contabilidade and maybe Arquivo; the pages of each preview.</summary>
    Private Shared Function funPáginas(ByVal frm As frmDeclaraçãoRetençãoImpostos, ByVal datMês As Date, ByVal bolArquivo As Boolean) As Integer()
        ' Selecting the month reloads the grids before printing, so the pages reflect that month's
        ' data.
        Ui.Correr(Sub() frm.calMês.SelectDate(datMês))
        ' Clears earlier counts, so the array holds only the previews this print opens.
        Ui.Páginas.Clear()
        ' The checkboxes and the click run in one UI step, so the print reads the boxes as set
        ' here.
        Ui.Correr(Sub()
                      frm.chkContabilidade.Checked = True
                      frm.chkArquivo.Checked = bolArquivo
                      frm.btnImprimir.PerformClick()
                  End Sub)
        ' One entry per preview that Ui's timer closed, each entry being that preview's page
        ' count.
        Return Ui.Páginas.ToArray()
    End Function

End Class

''' <summary>
''' Tests the annual IRS declaration, which lists the year's employees from TotalMês and prints one
''' page per ticked employee for each copy.
''' </summary>
Public Class DeclaraçãoDescontosIRSTests

    <Fact>
    Public Sub FuncionáriosDoAnoEUmaPáginaPorFuncionárioECópia()
        Bd.Funcionário(401, "Filipe Anual")
        Bd.Funcionário(402, "Gabriela Anual")
        ' TotalMês columns here are employee, year, month, amount subject to deductions, IRS rate
        ' and IRS deducted. Filipe has January and February 2022, Gabriela January only.
        Bd.Executar("INSERT INTO TotalMês VALUES (401, 2022, 1, 1000, 0.1, 100)")
        Bd.Executar("INSERT INTO TotalMês VALUES (401, 2022, 2, 1000, 0.1, 100)")
        Bd.Executar("INSERT INTO TotalMês VALUES (402, 2022, 1, 800, 0.05, 40)")
        Dim frm As frmDeclaraçãoDescontosIRS = Ui.Abrir(Function(m) m.btnDeclaraçãoIRS, Function() Salários.My.MyProject.Forms.frmDeclaraçãoDescontosIRS)

        ' The page takes the employee's data from the calendar's month.
        Ui.Correr(Sub() frm.calMês.SelectDate(New Date(2022, 1, 15)))
        ' Both employees paid in 2022 are listed, although Gabriela has no February record.
        Dim nomes As String() = Ui.Valor(Function() frm.dgvFuncionários.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(frm.colNomeFuncionário.Index).Value)).ToArray())
        Assert.Equal({"Filipe Anual", "Gabriela Anual"}, nomes)

        Ui.Páginas.Clear()
        ' With both employees ticked, 3 copies × 2 employees gives the 6 pages.
        Ui.Correr(Sub() frm.btnImprimir.PerformClick())
        Ui.Correr(Sub()
                      ' Unticking the second row leaves one employee, so the 3 copies give 3
                      ' pages.
                      frm.dgvFuncionários.Rows(1).Cells(frm.colImprimir.Index).Value = False
                      frm.btnImprimir.PerformClick()
                  End Sub)
        ' Contabilidade, Funcionário and Arquivo for each ticked employee.
        Assert.Equal({6, 3}, Ui.Páginas.ToArray())

        ' Another employee of the same name, paid in March only, printed from June.
        Bd.Funcionário(403, "Filipe Anual")
        ' Employee 403 shares Filipe's name but has only a March record.
        Bd.Executar("INSERT INTO TotalMês VALUES (403, 2022, 3, 600, 0.05, 30)")
        Ui.Mensagens.Clear()
        Ui.Correr(Sub()
                      frm.calMês.SelectDate(New Date(2022, 6, 1))
                      For Each r As DataGridViewRow In frm.dgvFuncionários.Rows
                          ' Rows are ticked by employee number, not by name, because two rows
                          ' carry the same name.
                          r.Cells(frm.colImprimir.Index).Value = (CStr(r.Cells(frm.colNúmeroFuncionário.Index).Value) = "403")
                      Next
                      frm.btnImprimir.PerformClick()
                  End Sub)
        ' No message box opened while printing employee 403's page.
        Assert.Empty(Ui.Mensagens)
        ' The page read his own records alone: March, and no January.
        Assert.Equal("Filipe Anual", Ui.Valor(Function() frm.dgvDados.Rows(0).Cells(frm.colDadosNomeFuncionário.Index).Value))
        ' Row 0 is January. It is empty because only 403's records were read, and Filipe's January
        ' 100 does not appear.
        Assert.Null(Ui.Valor(Function() frm.dgvDados.Rows(0).Cells(frm.colDadosDescontoIRS.Index).Value))
        ' Row 2 is March, holding 403's own 30.
        Assert.Equal(30.0F, Ui.Valor(Function() frm.dgvDados.Rows(2).Cells(frm.colDadosDescontoIRS.Index).Value))
    End Sub

End Class

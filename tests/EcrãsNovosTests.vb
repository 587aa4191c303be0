Public Class MêsTests

    <Fact>
    Public Sub MêsGravadoVoltaAAparecerESubsídioDeNatalÀParte()
        Bd.Funcionário(501, "Helena Mensal")
        Dim frm As frmMês = Ui.Abrir(Function(m) m.btnEditarMês, Function() Salários.My.MyProject.Forms.frmMês)
        Dim selecciona As Action = Sub() frm.tvwFuncionários.SelectedNode = frm.tvwFuncionários.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Helena Mensal")

        Ui.Correr(Sub()
                      frm.calMês.SelectDate(New Date(2021, 4, 1))
                      selecciona()
                  End Sub)
        ' A new month: 30 days and April 2021's working days (Sexta-Feira Santa on the 2nd).
        Assert.Equal("30", Ui.Valor(Function() frm.txbDiasMês.Text))
        Assert.Equal("21", Ui.Valor(Function() frm.txbDiasSubRefeição.Text))

        Ui.Correr(Sub()
                      frm.txbDiasBaixa.Text = "0"
                      frm.txbDiasFérias.Text = "2"
                      frm.txbDiasFaltas.Text = "1"
                      frm.txbVencimentoBase.Text = "950,5"
                      frm.txbSubRefeição.Text = "4,77"
                      frm.txbTaxaIRS.Text = "11,5"
                      frm.btnGravar.PerformClick()
                      frm.tvwFuncionários.SelectedNode = frm.tvwFuncionários.Nodes(0)
                      selecciona()
                  End Sub)
        Assert.Equal({"30", "0", "2", "1", "950,5", "21", "4,77", "11,5"}, Ui.Valor(Function() New String() {frm.txbDiasMês.Text, frm.txbDiasBaixa.Text, frm.txbDiasFérias.Text, frm.txbDiasFaltas.Text, frm.txbVencimentoBase.Text, frm.txbDiasSubRefeição.Text, frm.txbSubRefeição.Text, frm.txbTaxaIRS.Text}))
        Assert.Equal(0.115F, Bd.Linhas("SELECT TaxaIRS FROM Mês WHERE NúmeroFuncionário=501 AND Ano=2021 AND Mês=4").Rows(0)(0))

        Ui.Correr(Sub() frm.btnSubsídioNatal.PerformClick())
        Assert.Equal({"30", "0", ""}, Ui.Valor(Function() New String() {frm.txbDiasMês.Text, frm.txbDiasSubRefeição.Text, frm.txbVencimentoBase.Text}))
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
        Ui.Correr(Sub()
                      selecciona()
                      gravaComTaxa("12")
                  End Sub)
        Dim dt As DataTable = Bd.Linhas("SELECT Mês, TaxaIRS FROM Mês WHERE NúmeroFuncionário=501 AND Ano=2021 ORDER BY Mês")
        Assert.Equal({4, 5, 13}, dt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("Mês"))).ToArray())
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
                      frm.txbDiasMês.Text = "0"
                      frm.btnGravar.PerformClick()
                  End Sub)
        Assert.Contains("O número de dias do mês tem que ser superior a 0!", Ui.Mensagens)
        Assert.Empty(Bd.Linhas("SELECT * FROM Mês WHERE NúmeroFuncionário=502").Rows)
    End Sub

End Class

Public Class RendasTests

    Private Shared Function funRendas(ByVal frm As frmRendas) As String()
        Return Ui.Valor(Function() frm.dgvRendas.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) Convert.ToString(r.Cells(0).Value) & "=" & Convert.ToString(r.Cells(1).Value)).ToArray())
    End Function

    <Fact>
    Public Sub RendasDoMêsGravadasEApagadas()
        Dim frm As frmRendas = Ui.Abrir(Function(m) m.btnRendas, Function() Salários.My.MyProject.Forms.frmRendas)
        Ui.Correr(Sub()
                      frm.calMês.SelectDate(New Date(2020, 2, 1))
                      frm.dgvRendas.Rows.Add("Escritório", "450,5")
                      frm.dgvRendas.Rows.Add("Armazém", "300")
                      frm.btnGravar.PerformClick()
                      frm.calMês.SelectDate(New Date(2020, 3, 1))
                  End Sub)
        Assert.Empty(funRendas(frm))
        Ui.Correr(Sub() frm.calMês.SelectDate(New Date(2020, 2, 1)))
        Assert.Equal({"Armazém=300", "Escritório=450,5"}, funRendas(frm))

        Ui.Correr(Sub()
                      frm.dgvRendas.Rows.RemoveAt(0)
                      frm.btnGravar.PerformClick()
                  End Sub)
        Assert.Equal({"Escritório"}, Bd.Linhas("SELECT Designação FROM Rendas WHERE Ano=2020 AND Mês=2").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
    End Sub

    <Fact>
    Public Sub ValorQueNãoÉNúmeroÉRecusado()
        Dim frm As frmRendas = Ui.Abrir(Function(m) m.btnRendas, Function() Salários.My.MyProject.Forms.frmRendas)
        Ui.Mensagens.Clear()
        Ui.Correr(Sub()
                      frm.calMês.SelectDate(New Date(2020, 4, 1))
                      frm.dgvRendas.Rows.Add("Garagem", "cem")
                      frm.btnGravar.PerformClick()
                  End Sub)
        Assert.Single(Ui.Mensagens)
        Assert.Contains("não é um número", Ui.Mensagens(0))
        Assert.Empty(Bd.Linhas("SELECT * FROM Rendas WHERE Ano=2020 AND Mês=4").Rows)
    End Sub

End Class

Public Class RecibosVencimentoTests

    <Fact>
    Public Sub ReciboCalculadoEImpressoFicaNaDeclaraçãoDoAno()
        Settings.sglTaxaSegSocialFuncionárioEmpresa = 11
        Bd.Funcionário(601, "Inês Recibo")
        Bd.Mês(601, 2019, 7, 1040, 1, 20, 5, 0.1)
        Bd.Mês(601, 2019, 13, 1040, 0, 0, 0, 0.1)
        Bd.Executar("INSERT INTO HorasExtras VALUES (601, 2019, 7, 10, 2, 6, 0.5)")
        Dim frm As frmRecibosVencimento = Ui.Abrir(Function(m) m.btnRecibosVencimento, Function() Salários.My.MyProject.Forms.frmRecibosVencimento)

        Ui.Correr(Sub() frm.calMês.SelectDate(New Date(2019, 7, 1)))
        Dim valores As Single() = Ui.Valor(Function() Enumerable.Range(frm.colVencimentoBase.Index, 11).Select(Function(i) CSng(frm.dgvRecibos.Rows(0).Cells(i).Value)).ToArray())
        Assert.Equal(1, Ui.Valor(Function() frm.dgvRecibos.Rows.Count))
        ' Base, overtime 2 x 6 x 1,5, meal 20 x 5, one day's absence 8 x 6, gross, subject,
        ' Social Security 11 %, its deduction, IRS rate, IRS (whole euros), net.
        Dim esperados As Single() = {1040, 18, 100, 48, 1110, 1010, 0.11, 111.1, 0.1, 101, 897.9}
        For i As Integer = 0 To esperados.Length - 1
            Assert.Equal(esperados(i), valores(i), 3)
        Next

        Ui.Páginas.Clear()
        Ui.Correr(Sub() frm.btnImprimir.PerformClick())
        Assert.Equal({1}, Ui.Páginas.ToArray())
        Dim dt As DataTable = Bd.Linhas("SELECT * FROM TotalMês WHERE NúmeroFuncionário=601 AND Ano=2019")
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal({7.0F, 1010.0F, 0.1F, 101.0F}, {CSng(dt.Rows(0)("Mês")), dt.Rows(0)("SujeitoDescontos"), dt.Rows(0)("TaxaIRS"), dt.Rows(0)("DescontoIRS")})

        Dim frmIRS As frmDeclaraçãoDescontosIRS = Ui.Abrir(Function(m) m.btnDeclaraçãoIRS, Function() Salários.My.MyProject.Forms.frmDeclaraçãoDescontosIRS)
        Ui.Correr(Sub() frmIRS.calMês.SelectDate(New Date(2019, 7, 1)))
        Assert.Contains("Inês Recibo", Ui.Valor(Function() frmIRS.dgvFuncionários.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(frmIRS.colNomeFuncionário.Index).Value)).ToList()))

        Ui.Correr(Sub()
                      frm.btnSubsídioNatal.PerformClick()
                      frm.btnImprimir.PerformClick()
                      frm.btnMêsCorrente.PerformClick()
                  End Sub)
        Assert.Equal({7, 13}, Bd.Linhas("SELECT Mês FROM TotalMês WHERE NúmeroFuncionário=601 AND Ano=2019 ORDER BY Mês").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray())
        ' July's overtime is not part of the Christmas bonus.
        Assert.Equal(1040.0F, Bd.Linhas("SELECT SujeitoDescontos FROM TotalMês WHERE NúmeroFuncionário=601 AND Ano=2019 AND Mês=13").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub SemFuncionárioMarcadoNãoImprime()
        Dim frm As frmRecibosVencimento = Ui.Abrir(Function(m) m.btnRecibosVencimento, Function() Salários.My.MyProject.Forms.frmRecibosVencimento)
        Ui.Mensagens.Clear()
        Ui.Páginas.Clear()
        Ui.Correr(Sub()
                      frm.calMês.SelectDate(New Date(2018, 1, 1))
                      frm.btnImprimir.PerformClick()
                  End Sub)
        Assert.Equal({"Tem que ter activo pelo menos um funcionário na tabela"}, Ui.Mensagens.ToArray())
        Assert.Empty(Ui.Páginas)
    End Sub

End Class

Public Class ConfiguraçãoTests

    <Fact>
    Public Sub ValoresGravadosChegamAoProgramaETaxaInválidaÉRecusada()
        Dim frm As frmSettings = Ui.Abrir(Function(m) m.btnSettings, Function() Salários.My.MyProject.Forms.frmSettings)
        Try
            Ui.Correr(Sub()
                          frm.txbNomeEmpresa.Text = "Empresa Teste, Lda"
                          frm.txbNúmeroHorasSemanais.Text = "35"
                          frm.txbTaxaIRP.Text = "16,5"
                          frm.txbSqlLogin.Text = "gestor"
                          frm.btnGravar.PerformClick()
                      End Sub)
            Assert.Equal("Empresa Teste, Lda", Settings.strNomeEmpresa)
            Assert.Equal(35, Settings.intNúmeroHorasSemanais)
            Assert.Equal(16.5F, Settings.sglTaxaIRP)
            Assert.Contains("User ID=gestor", Settings.strSQLConnection)
            Assert.Contains("Initial Catalog=Salários", Settings.strSQLConnection)

            Ui.Mensagens.Clear()
            Ui.Correr(Sub()
                          frm.txbTaxaIRP.Text = "dez"
                          frm.txbNomeEmpresa.Text = "Outra"
                          frm.btnGravar.PerformClick()
                      End Sub)
            Assert.Single(Ui.Mensagens)
            Assert.Equal(16.5F, Settings.sglTaxaIRP)
            Assert.Equal("Empresa Teste, Lda", Settings.strNomeEmpresa)
        Finally
            Ui.Correr(Sub()
                          frm.txbNúmeroHorasSemanais.Text = "40"
                          frm.txbTaxaIRP.Text = "0"
                          frm.txbSqlLogin.Text = "sa"
                          frm.btnGravar.PerformClick()
                      End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub OServidorQueProcurarListaDáOsDadosAosEcrãs()
        Bd.Funcionário(701, "Xavier Servidor")
        Dim frm As frmSettings = Ui.Abrir(Function(m) m.btnSettings, Function() Salários.My.MyProject.Forms.frmSettings)
        Dim strServidorAntes As String = Ui.Valor(Function() frm.cmbServidor.Text)
        Try
            Ui.Correr(Sub()
                          frm.btnProcurar.PerformClick()
                          frm.cmbServidor.DroppedDown = False
                          frm.cmbServidor.SelectedIndex = 0
                          frm.btnGravar.PerformClick()
                      End Sub)
            ' This machine's name, as the SQL Server Browser answers.
            Assert.StartsWith(Net.Dns.GetHostName(), Settings.strDataSouce)

            Ui.Correr(Sub() Salários.My.MyProject.Forms.frmEditarFuncionários.Close())
            Dim frmFuncionários As frmEditarFuncionários = Ui.Abrir(Function(m) m.btnEditarFuncionários, Function() Salários.My.MyProject.Forms.frmEditarFuncionários)
            Assert.Contains("Xavier Servidor", Ui.Valor(Function() frmFuncionários.tvwFuncionários.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToList()))
        Finally
            Ui.Correr(Sub()
                          frm.cmbServidor.Text = strServidorAntes
                          frm.btnGravar.PerformClick()
                      End Sub)
        End Try
    End Sub

End Class

Public Class SobreTests

    <Fact>
    Public Sub MostraAVersãoDoPrograma()
        Dim frm As frmAbout = Ui.Abrir(Function(m) m.btnSobre, Function() Salários.My.MyProject.Forms.frmAbout)
        Dim strVersão As String = Ui.Valor(Function() Salários.My.MyProject.Application.Info.Version.ToString)
        Assert.Contains(strVersão, Ui.Valor(Function() frm.lblVersão.Text))
        Ui.Correr(Sub() frm.btnOK.PerformClick())
        Assert.False(Ui.Valor(Function() frm.Visible))
    End Sub

End Class

Public Class ServidoresSqlTests

    <Fact>
    Public Sub OServidorDestaMáquinaResponde()
        Dim servidores As clsSqlServer.ServerInstance() = clsSqlServer.EnumerateServers("localhost")
        Assert.Single(servidores)
        Assert.Equal(Net.Dns.GetHostName(), servidores(0).Server)
        ' The tests' server is not on port 1433: a named instance.
        Assert.Equal("SALARIOS", servidores(0).Instance)
        Assert.True(servidores(0).IsLocal)
    End Sub

    <Fact>
    Public Sub SemRespostaDáUmaListaVaziaDentroDoTempo()
        Dim relógio As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
        Assert.Empty(clsSqlServer.EnumerateServers("127.0.0.2"))
        Assert.True(relógio.Elapsed.TotalSeconds < 5)
    End Sub

End Class

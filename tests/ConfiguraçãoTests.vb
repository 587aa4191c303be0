''' <summary>
''' Drives the settings form to check that saved values reach Settings and the connection string. It
''' also checks that an unreadable tax rate is refused with a single message, leaving every earlier
''' value in place. A third check picks the first server listed by Procurar and confirms that the
''' employees screen then shows data from it. ServidoresSqlTests checks
''' clsSqlServer.EnumerateServers against this machine and against an address where nothing answers.
''' </summary>
Public Class ConfiguraçãoTests

    <Fact>
    Public Sub ValoresGravadosChegamAoProgramaETaxaInválidaÉRecusada()
        Dim frm As frmSettings = Ui.Abrir(Function(m) m.btnSettings, Function() Salários.My.MyProject.Forms.frmSettings)
        Try
            Ui.Correr(Sub()
                          frm.txbNomeEmpresa.Text = "Empresa Teste, Lda"
                          frm.txbNúmeroHorasSemanais.Text = "35"
                          ' The expected 16.5 shows that the form reads the comma as the decimal
                          ' separator.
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
            ' Only the rate is invalid, yet the company name keeps its old value too, so a bad
            ' rate stops the whole save.
            Assert.Single(Ui.Mensagens)
            Assert.Equal(16.5F, Settings.sglTaxaIRP)
            Assert.Equal("Empresa Teste, Lda", Settings.strNomeEmpresa)
        Finally
            ' Puts hours, rate and login back to 40, 0 and sa whether or not the asserts passed.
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

            ' Closing the default instance makes My.Forms build a new form on the next access, so
            ' the employees list is loaded again through the newly saved server.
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
        ' Nothing answers at this address, so the list must be empty and must come back within
        ' five seconds.
        Assert.Empty(clsSqlServer.EnumerateServers("127.0.0.2"))
        Assert.True(relógio.Elapsed.TotalSeconds < 5)
    End Sub

End Class

Public Class HorasExtrasTests

    <Fact>
    Public Sub ValorHoraDoMêsEHorasExtrasGravadas()
        Bd.Funcionário(201, "Carlos Horas")
        Bd.Mês(201, 2024, 3, 1040, 0, 0, 0, 0.1)
        Dim frm As frmHorasExtras = Ui.Abrir(Function(m) m.btnEditarHorasExtras, Function() Salários.My.MyProject.Forms.frmHorasExtras)

        Ui.Correr(Sub()
                      frm.calMês.SelectDate(New Date(2024, 3, 5))
                      frm.tvwFuncionários.SelectedNode = frm.tvwFuncionários.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Carlos Horas")
                  End Sub)
        ' 1040 x 12 / 40 / 52
        Assert.Equal("6", Ui.Valor(Function() frm.txbValorHoraNormal.Text))

        Ui.Correr(Sub()
                      frm.txbNúmeroHorasExtras.Text = "2"
                      frm.txbPercentagem.Text = "50"
                      frm.btnGravar.PerformClick()
                  End Sub)

        Dim dt As DataTable = Bd.Linhas("SELECT * FROM HorasExtras WHERE NúmeroFuncionário=201")
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(5, dt.Rows(0)("Dia"))
        Assert.Equal(2.0F, dt.Rows(0)("NúmeroHoras"))
        Assert.Equal(0.5F, dt.Rows(0)("Percentagem"))
        Dim dtTotal As DataTable = Bd.Linhas("SELECT * FROM TotalHorasExtras WHERE NúmeroFuncionário=201 AND Ano=2024 AND Mês=3")
        Assert.Equal(1, dtTotal.Rows.Count)
        ' 2 h x 6 x (1 + 50 %)
        Assert.Equal(18.0F, dtTotal.Rows(0)("Total"))
    End Sub

End Class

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

        ' Another percentage on the same day is a record of its own, and the total holds both.
        Ui.Correr(Sub() subGravar(frm, Nothing, "1", "100"))
        Assert.Equal({"5 2 0,5", "5 1 1"}, funHoras())
        Assert.Equal(30.0F, Bd.Linhas("SELECT Total FROM TotalHorasExtras WHERE NúmeroFuncionário=201").Rows(0)(0))
        ' The row clicked is the one edited, also when its percentage changes.
        Ui.Correr(Sub() subGravar(frm, {5, 1}, "3", "100"))
        Assert.Equal({"5 2 0,5", "5 3 1"}, funHoras())
        Ui.Correr(Sub() subGravar(frm, {5, 1}, "3", "25"))
        Assert.Equal({"5 3 0,25", "5 2 0,5"}, funHoras())
        ' An earlier day comes first in the grid; the month keeps one total.
        Ui.Correr(Sub()
                      frm.calMês.SelectDate(New Date(2024, 3, 4))
                      subGravar(frm, Nothing, "1", "50")
                      subGravar(frm, {4, 0.5F}, "2", "50")
                  End Sub)
        dtTotal = Bd.Linhas("SELECT * FROM TotalHorasExtras WHERE NúmeroFuncionário=201 AND Ano=2024 AND Mês=3")
        Assert.Equal(1, dtTotal.Rows.Count)
        ' 18 + 3 h x 6 x 1,25 + 18
        Assert.Equal(58.5F, dtTotal.Rows(0)("Total"))
    End Sub

    ''' <summary>Clicks the grid row of that day and percentage when given, as a user would, then types the values and saves.</summary>
    Private Shared Sub subGravar(ByVal frm As frmHorasExtras, ByVal clicar As Single(), ByVal strHoras As String, ByVal strPercentagem As String)
        If clicar IsNot Nothing Then
            Dim linha As DataGridViewRow = frm.dgvHorasExtras.Rows.Cast(Of DataGridViewRow).First(Function(r) Not r.IsNewRow AndAlso CInt(r.Cells(frm.colDia.Index).Value) = clicar(0) AndAlso CSng(r.Cells(frm.colPercentagem.Index).Value) = clicar(1))
            frm.dgvHorasExtras.CurrentCell = linha.Cells(frm.colDia.Index)
            GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.dgvHorasExtras, {New DataGridViewCellEventArgs(frm.colDia.Index, linha.Index)})
        End If
        frm.txbNúmeroHorasExtras.Text = strHoras
        frm.txbPercentagem.Text = strPercentagem
        frm.btnGravar.PerformClick()
    End Sub

    ''' <summary>Day, hours and percentage of each stored overtime record.</summary>
    Private Shared Function funHoras() As String()
        Return Bd.Linhas("SELECT Dia, NúmeroHoras, Percentagem FROM HorasExtras WHERE NúmeroFuncionário=201 ORDER BY Dia, Percentagem").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0) & " " & r(1) & " " & r(2))).ToArray()
    End Function

End Class

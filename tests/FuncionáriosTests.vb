''' <summary>
''' Tests the employee editing form. A new employee gets the number after the highest one, saving a
''' record that is shown updates that same row, and an empty name is refused with a message and no
''' insert. The form is driven on the UI thread, and the results are checked straight in the
''' Funcionários table through Bd.
''' </summary>
Public Class FuncionáriosTests

    Private Shared Function funAbrir() As frmEditarFuncionários
        Return Ui.Abrir(Function(m) m.btnEditarFuncionários, Function() Salários.My.MyProject.Forms.frmEditarFuncionários)
    End Function

    <Fact>
    Public Sub NovoFuncionárioRecebeONúmeroSeguinteEUmaAlteraçãoActualizaORegisto()
        ' A deleted employee leaves a gap: with Carla in, the row count plus one is her number.
        Dim intAntes As Integer = Bd.Linhas("SELECT NúmeroFuncionário FROM Funcionários").Rows.Count
        ' After this insert the table has intAntes + 1 rows, so "row count plus one" equals
        ' Carla's number. A number derived from the count would collide with hers, while MAX + 1
        ' does not.
        Bd.Funcionário(intAntes + 2, "Carla Antiga")
        ' For example, with 3 rows Carla becomes number 5. If 5 is now the highest, Berta is
        ' expected to get 6.
        Dim intNovo As Integer = Bd.Linhas("SELECT MAX(NúmeroFuncionário) FROM Funcionários").Rows(0)(0) + 1
        Dim frm As frmEditarFuncionários = funAbrir()

        Ui.Correr(Sub()
                      frm.btnNovo.PerformClick()
                      frm.txbNomeFuncionário.Text = "Berta Nogueira"
                      frm.txbFunçãoFuncionário.Text = "Escriturária"
                      frm.mtbNúmeroSegSocial.Text = "1234567890"
                      frm.mtbNIF.Text = "123456789"
                      frm.mtbNIB.Text = "003501230000123456777"
                      frm.btnGravar.PerformClick()
                  End Sub)

        ' The form shows the number it assigned, read back as text.
        Assert.Equal(intNovo.ToString, Ui.Valor(Function() frm.txbNúmeroFuncionário.Text))
        ' Carla's record is unchanged by the new insert.
        Assert.Equal("Carla Antiga", Bd.Linhas("SELECT Nome FROM Funcionários WHERE NúmeroFuncionário=@p0", intAntes + 2).Rows(0)(0))
        Assert.Contains("Berta Nogueira", Ui.Valor(Function() frm.tvwFuncionários.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToList()))

        ' The record shown is saved again with another function: the same row changes.
        Ui.Correr(Sub()
                      ' Selecting the tree node loads Berta's record into the form before the
                      ' edit.
                      frm.tvwFuncionários.SelectedNode = frm.tvwFuncionários.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Berta Nogueira")
                      frm.txbFunçãoFuncionário.Text = "Contabilista"
                      frm.btnGravar.PerformClick()
                  End Sub)
        Dim dt As DataTable = Bd.Linhas("SELECT * FROM Funcionários WHERE Nome='Berta Nogueira'")
        ' Exactly one row with her name: the second save did not insert again.
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("Contabilista", dt.Rows(0)("Função"))
        ' The number assigned at creation is kept by the update.
        Assert.Equal(intNovo, dt.Rows(0)("NúmeroFuncionário"))
        ' Carla plus Berta, so exactly two rows more than at the start.
        Assert.Equal(intAntes + 2, Bd.Linhas("SELECT NúmeroFuncionário FROM Funcionários").Rows.Count)
    End Sub

    <Fact>
    Public Sub UmNomeVazioÉRecusado()
        Dim frm As frmEditarFuncionários = funAbrir()
        Dim intAntes As Integer = Bd.Linhas("SELECT NúmeroFuncionário FROM Funcionários").Rows.Count
        ' Cleared so that only this save's message is checked.
        Ui.Mensagens.Clear()

        Ui.Correr(Sub()
                      frm.btnNovo.PerformClick()
                      frm.txbFunçãoFuncionário.Text = "Operário"
                      frm.btnGravar.PerformClick()
                  End Sub)

        Assert.Contains("Nome do funcionário não preenchido!", Ui.Mensagens)
        ' The refusal leaves the row count where it was.
        Assert.Equal(intAntes, Bd.Linhas("SELECT NúmeroFuncionário FROM Funcionários").Rows.Count)
    End Sub

End Class

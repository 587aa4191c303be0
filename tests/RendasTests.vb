''' <summary>
''' Tests the rents form. The rows of a month are saved and reloaded, another month shows none,
''' removing a row and saving deletes it from Rendas, and a value that is not a number is refused
''' with a single message and nothing stored.
''' </summary>
Public Class RendasTests

    Private Shared Function funRendas(ByVal frm As frmRendas) As String()
        ' Each data row is read as designation=value, so one string array compares the whole grid.
        Return Ui.Valor(Function() frm.dgvRendas.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) Convert.ToString(r.Cells(0).Value) & "=" & Convert.ToString(r.Cells(1).Value)).ToArray())
    End Function

    <Fact>
    Public Sub RendasDoMêsGravadasEApagadas()
        Dim frm As frmRendas = Ui.Abrir(Function(m) m.btnRendas, Function() Salários.My.MyProject.Forms.frmRendas)
        Ui.Correr(Sub()
                      frm.calMês.SelectDate(New Date(2020, 2, 1))
                      ' The value is typed with a decimal comma and is expected back unchanged.
                      frm.dgvRendas.Rows.Add("Escritório", "450,5")
                      frm.dgvRendas.Rows.Add("Armazém", "300")
                      frm.btnGravar.PerformClick()
                      frm.calMês.SelectDate(New Date(2020, 3, 1))
                  End Sub)
        ' March shows none of February's rows.
        Assert.Empty(funRendas(frm))
        Ui.Correr(Sub() frm.calMês.SelectDate(New Date(2020, 2, 1)))
        ' On reload Armazém comes first, although it was typed second.
        Assert.Equal({"Armazém=300", "Escritório=450,5"}, funRendas(frm))

        Ui.Correr(Sub()
                      ' Row 0 is Armazém after the reload, so removing it and saving leaves only
                      ' Escritório in the table.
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
        ' The one message is the refusal; no other box was raised.
        Assert.Single(Ui.Mensagens)
        Assert.Contains("não é um número", Ui.Mensagens(0))
        ' Nothing at all is stored for April, not even a partial row.
        Assert.Empty(Bd.Linhas("SELECT * FROM Rendas WHERE Ano=2020 AND Mês=4").Rows)
    End Sub

End Class

''' <summary>The rules that the jobs rest on: validations, pay arithmetic, holidays and the error log.</summary>
Public Class RegrasTests

    ''' <summary>
    ''' 123456780, 12345678 and 323456789 each differ from the valid 123456789: in the last digit,
    ''' in the length, and in the first digit.
    ''' </summary>
    <Fact>
    Public Sub NIFVálidoEInválido()
        Assert.True(modCálculos.funValidarNIF("123456789"))
        ' A check of 10 or 11 becomes 0.
        Assert.True(modCálculos.funValidarNIF("100000010"))
        Assert.False(modCálculos.funValidarNIF("123456780"))
        Assert.False(modCálculos.funValidarNIF("12345678"))
        Assert.False(modCálculos.funValidarNIF("323456789"))
    End Sub

    <Fact>
    Public Sub NIBVálidoEInválido()
        ' 003501230000123456777 is the NIB that Bd gives every test employee. Changing its last
        ' digit makes it fail.
        Assert.True(modCálculos.funValidarNIB("003501230000123456777"))
        Assert.False(modCálculos.funValidarNIB("003501230000123456778"))
        Assert.False(modCálculos.funValidarNIB("1234567890"))
        ' funCheckNIB rejects the same number with one digit changed, and a 20-digit one.
        Assert.True(modCálculos.funCheckNIB("003501230000123456777"))
        Assert.False(modCálculos.funCheckNIB("003501230000123456787"))
        Assert.False(modCálculos.funCheckNIB("00350123000012345677"))
    End Sub

    <Fact>
    Public Sub VencimentoÀHoraEDiário()
        ' 1040 × 12 / 40 / 52 = 6 an hour; 900 a month is 30 a day, a thirtieth.
        Assert.Equal(6.0F, modCálculos.funVencimentoHora(1040, 40))
        Assert.Equal(30.0F, modCálculos.funVencimentoDiário(900))
    End Sub

    <Fact>
    Public Sub FeriadosMóveis()
        ' The movable dates follow from Easter: Carnival is 47 days before it (13 February 2024),
        ' Good Friday 2 days before, and Corpo de Deus 60 days after (30 May 2024).
        Assert.Equal(New Date(2024, 3, 31), modFeriados.Pascoa(2024))
        Assert.Equal(New Date(2019, 4, 21), modFeriados.Pascoa(2019))
        Assert.Equal(New Date(2024, 2, 13), modFeriados.Carnaval(2024))
        Assert.Equal(New Date(2024, 3, 29), modFeriados.SextaFeiraSanta(2024))
        Assert.Equal(New Date(2024, 5, 30), modFeriados.CorpoDeDeus(2024))
        ' The time of day is ignored: 15:00 on Easter Sunday still gives "P".
        Assert.Equal("P", modFeriados.funDiaFeriado(New Date(2024, 3, 31, 15, 0, 0)))
        Assert.Equal("E", modFeriados.funDiaFeriado(New Date(2024, 2, 13)))
        Assert.Equal("S", modFeriados.funDiaFeriado(New Date(2024, 3, 29)))
        Assert.Equal("S", modFeriados.funDiaFeriado(New Date(2024, 5, 30)))
        ' In 2038 Easter is 25 April and Corpo de Deus 24 June: the movable dates come first.
        Assert.Equal("P", modFeriados.funDiaFeriado(New Date(2038, 4, 25)))
        Assert.Equal("S", modFeriados.funDiaFeriado(New Date(2038, 6, 24)))
    End Sub

    <Fact>
    Public Sub FeriadosFixos()
        ' One date per code, plus 2 January, which is expected to give an empty string.
        Dim esperados As New Dictionary(Of Date, String) From {
            {New Date(2024, 1, 1), "S"}, {New Date(2024, 4, 25), "F"}, {New Date(2024, 5, 1), "F"},
            {New Date(2024, 6, 10), "F"}, {New Date(2024, 8, 15), "S"}, {New Date(2024, 10, 5), "F"},
            {New Date(2024, 11, 1), "S"}, {New Date(2024, 12, 1), "F"}, {New Date(2024, 12, 8), "S"},
            {New Date(2024, 12, 25), "S"}, {New Date(2024, 6, 24), "R"}, {New Date(2024, 1, 2), ""}}
        For Each kv As KeyValuePair(Of Date, String) In esperados
            Assert.Equal(kv.Value, modFeriados.funDiaFeriado(kv.Key))
        Next
    End Sub

    <Fact>
    Public Sub ErroFicaNoRegistoDoDia()
        Ui.Mensagens.Clear()
        ' subErro runs on the UI thread, because it both writes the log and shows a message box,
        ' which Ui records and closes.
        Ui.Correr(Sub() modLog.subErro(New InvalidOperationException("erro de teste 4711")))
        ' The file is named after today's date as year, two-digit month and two-digit day.
        Dim strFicheiro As String = "C:\SYNELIA\Salários\Erro\" & Now.Year & Format(Now.Month, "00") & Format(Now.Day, "00") & ".csv"
        Dim strTexto As String = IO.File.ReadAllText(strFicheiro)
        ' The file opens with its header row, and the error text follows it.
        Assert.StartsWith("Hora;Erro", strTexto)
        Assert.Contains("erro de teste 4711", strTexto)
        Assert.Contains("erro de teste 4711", Ui.Mensagens)
    End Sub

End Class

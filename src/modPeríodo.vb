''' <summary>
''' The period that frmMês and frmRecibosVencimento show: a month, or the holiday ("Férias") or
''' Christmas ("Natal") bonus, as frmDeclaraçãoRetençãoImpostos names them.
''' </summary>
Module modPeríodo

    ''' <summary>
    ''' The Mês value of the period: 14 for the holiday bonus, 13 for the Christmas bonus,
    ''' otherwise the calendar's month.
    ''' </summary>
    Public Function funMêsDados(ByVal strMês As String, ByVal intMêsCalendário As Integer) As Integer
        If strMês = "Férias" Then
            Return 14
        ElseIf strMês = "Natal" Then
            Return 13
        Else
            Return intMêsCalendário
        End If
    End Function

    ''' <summary>
    ''' The button of the period shown is disabled and coloured Aqua.
    ''' </summary>
    Public Sub subBotõesPeríodo(ByVal strMês As String, ByVal btnMêsCorrente As Button, ByVal btnSubsídioFérias As Button, ByVal btnSubsídioNatal As Button)
        btnMêsCorrente.Enabled = (strMês = "Férias" OrElse strMês = "Natal")
        btnSubsídioFérias.Enabled = (strMês <> "Férias")
        btnSubsídioNatal.Enabled = (strMês <> "Natal")
        For Each btn As Button In New Button() {btnMêsCorrente, btnSubsídioFérias, btnSubsídioNatal}
            btn.BackColor = If(btn.Enabled, Color.WhiteSmoke, Color.Aqua)
        Next
    End Sub

End Module

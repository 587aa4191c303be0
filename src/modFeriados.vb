Module modFeriados

#Region " Funções Gerais "

    ''' <summary>
    ''' Returns the holiday code, or "" when the date is not a holiday. Only Day, Month and Year are
    ''' compared, so the time of day is ignored.
    ''' </summary>
    Public Function funDiaFeriado(ByVal Data As Date) As String

        ' Verifica se o dia analisado vem a ser um Feriado
        ' e, em caso afirmativo, o tipo de Feriado a que 
        ' pertence, segundo a Legislação em vigor de acordo
        ' com o qual:

        ' "Nacionais Obrigatórios" (S) -> Imutáveis
        ' "Facultativos" (F)
        ' "Páscoa" (P)
        ' "Especiais" (E)
        ' "Regionais"(R)

        Dim Dia As Integer
        Dim Mês As Integer
        Dim Ano As Integer

        Dim Pascoa As Date

        Dim FeriadoNmO As String = "S"
        Dim FeriadoFac As String = "F"
        Dim FeriadoPas As String = "P"
        Dim FeriadoEsp As String = "E"
        Dim FeriadoReg As String = "R"

        ' Valor das variáveis
        Dia = Data.Day
        Mês = Data.Month
        Ano = Data.Year

        ' The first match wins, because the movable dates are checked before the fixed ones.
        If (Data.Date = modFeriados.Carnaval(Ano).Date) Then Return FeriadoEsp
        If (Data.Date = modFeriados.SextaFeiraSanta(Ano).Date) Then Return FeriadoNmO

        'Efeméride Móvel da Páscoa
        Pascoa = modFeriados.Pascoa(Ano)
        If (Data.Date = Pascoa.Date) Then Return FeriadoPas

        'Efeméride Móvel do Corpo de Deus
        If (Data.Date = modFeriados.CorpoDeDeus(Ano).Date) Then Return FeriadoNmO

        ' Feriados Fixos
        If (Dia = 1) And (Mês = 1) Then Return FeriadoNmO 'Dia de Ano Novo
        ' When Easter falls on 25 April, this line is never reached for that day, and "P" is
        ' returned instead.
        If (Dia = 25) And (Mês = 4) Then Return FeriadoFac 'Aniv. do 25 de Abril de 1974
        If (Dia = 1) And (Mês = 5) Then Return FeriadoFac 'Dia Internacional do Trabalhador
        If (Dia = 10) And (Mês = 6) Then Return FeriadoFac 'Dia de Portugal/Camões
        If (Dia = 15) And (Mês = 8) Then Return FeriadoNmO 'Dia da Assuncao
        If (Dia = 5) And (Mês = 10) Then Return FeriadoFac 'Implantação da República
        If (Dia = 1) And (Mês = 11) Then Return FeriadoNmO 'Todos os Santos 
        If (Dia = 1) And (Mês = 12) Then Return FeriadoFac 'Restauração da Independência
        If (Dia = 8) And (Mês = 12) Then Return FeriadoNmO 'Imaculada Connceição
        If (Dia = 25) And (Mês = 12) Then Return FeriadoNmO 'Natal

        ' When Easter is 25 April, Corpo de Deus falls on 24 June and returns "S" before this line
        ' is reached.
        If (Dia = 24) And (Mês = 6) Then Return FeriadoReg

        Return ""

    End Function

    Public Function Carnaval(ByVal Ano As Integer) As Date

        ' CARNAVAL: DOMINGO DE PÁSCOA (variável) - 47 dias

        Dim D As Integer, M As Integer, Pascoa As Date

        Pascoa = modFeriados.Pascoa(Ano)

        ' D may be zero or negative, and DateSerial rolls back into earlier months. For 2024,
        ' Easter is 31 March, so D = -16, which gives 13 February.
        D = Pascoa.Day - 47
        M = Pascoa.Month

        Return (DateSerial(Ano, M, D))

    End Function

    Public Function SextaFeiraSanta(ByVal Ano As Integer) As Date
        ' SEXTA-FEIRA SANTA: DOMINGO DE PÁSCOA (variável) - 2 dias

        Dim D As Integer, M As Integer, Pascoa As Date

        Pascoa = modFeriados.Pascoa(Ano)

        D = Pascoa.Day - 2
        M = Pascoa.Month

        Return (DateSerial(Ano, M, D))

    End Function

    ''' <summary>
    ''' Gregorian Easter Sunday. For 2024: A=10, B=20, H=4, L=5, m=0, which gives month Int(123/31)
    ''' = 3 and day (123 Mod 31) + 1 = 31, so 31 March.
    ''' </summary>
    Public Function Pascoa(ByVal Ano As Integer) As Date

        Dim A As Integer
        Dim B As Integer
        Dim C As Integer
        Dim D As Integer
        Dim E As Integer
        Dim F As Integer
        Dim G As Integer
        Dim H As Integer
        Dim I As Integer
        Dim K As Integer
        Dim L As Integer
        Dim m As Integer

        Dim DiaP As Integer
        Dim MêsP As Integer

        A = Ano Mod 19
        B = Int(Ano / 100)
        C = Ano Mod 100
        D = Int(B / 4)
        E = B Mod 4
        F = Int((B + 8) / 25)
        G = Int((B - F + 1) / 3)
        H = ((19 * A) + B - D - G + 15) Mod 30
        I = Int(C / 4)
        K = C Mod 4
        L = (32 + (2 * E) + (2 * I) - H - K) Mod 7
        m = Int((A + 11 * H + 22 * L) / 451)
        MêsP = Int((H + L - 7 * m + 114) / 31)
        DiaP = ((H + L - 7 * m + 114) Mod 31) + 1

        Return (DateSerial(Ano, MêsP, DiaP))

    End Function

    Public Function CorpoDeDeus(ByVal Ano As Integer) As Date

        ' CORPO DE DEUS: DOMINGO DE PÁSCOA (variável) + 60 dias

        Dim Dia As Integer
        Dim Mês As Integer
        Dim Feriado As Date

        Feriado = Pascoa(Ano)

        ' The day may pass the end of the month, and DateSerial carries the excess forward. For
        ' 2024, March day 91 becomes 30 May.
        Dia = Feriado.Day + 60
        Mês = Feriado.Month

        Return (DateSerial(Ano, Mês, Dia))

    End Function

#End Region

End Module

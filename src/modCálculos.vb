''' <summary>
''' Derives hourly and daily amounts from a base value, verifies the check digits of a nine-digit
''' tax number and of 21-digit bank numbers, and tests that a text is a non-negative number. Every
''' function except the last catches exceptions, hands them to subErro, which logs and shows them,
''' and then returns False or 0. The two bank-number checks apply the same modulo-97 rule to the
''' first 19 digits and compare the result with the last two digits. They differ in where the
''' weights come from and in how they screen input.
''' </summary>
Module modCálculos

    ''' <summary>
    ''' Spreads the base over 12 periods, then divides by the hours in 52 weeks: base 1000 with 40
    ''' hours gives 12000/2080 ≈ 5.77. Zero hours yields an infinite Single rather than an
    ''' exception, because the division is floating-point.
    ''' </summary>
    Public Function funVencimentoHora(ByVal VencimentoBase As Single, ByVal HorasSemanais As Integer) As Single
        Try
            funVencimentoHora = VencimentoBase * 12 / (HorasSemanais * 52)
        Catch ex As Exception
            subErro(ex)
        End Try
    End Function

    ''' <summary>
    ''' A fixed divisor of 30 is used, whatever the month: 900 gives 30.
    ''' </summary>
    Public Function funVencimentoDiário(ByVal VencimentoBase As Single) As Single
        Try
            funVencimentoDiário = VencimentoBase / 30
        Catch ex As Exception
            subErro(ex)
        End Try
    End Function

    Public Function funValidarNIF(ByVal contrib As String) As Boolean
        ' Valida um Número de Identificação Fiscal
        Dim Soma As Integer
        Dim b As Integer
        Dim n As Char
        Try
            ' Only nine characters with an accepted first digit reach the check; anything else
            ' leaves the default False.
            If contrib.Length = 9 Then
                n = contrib(0)
                If n.Equals("1"c) Or n.Equals("2"c) Or n.Equals("5"c) Or n.Equals("6"c) Or n.Equals("8"c) Or n.Equals("9"c) Then
                    Soma = Val(n) * 9

                    ' Characters two to eight get weights 8 down to 2, after the first digit's 9.
                    ' For 123456789: 9+16+21+24+25+24+21+16 = 156, 156 Mod 11 = 2, 11-2 = 9, which
                    ' matches the last digit, so the result is True. A result of 10 or 11 folds to
                    ' 0.
                    For b = 2 To 8
                        Soma = Soma + Val(contrib(b - 1)) * (10 - b)
                    Next b
                    Soma = 11 - (Soma Mod 11)
                    If Soma >= 10 Then Soma = 0
                    If Soma = Val(contrib(8)) Then funValidarNIF = True
                End If
            End If
        Catch ex As Exception
            subErro(ex)
            funValidarNIF = False
            Exit Function
        End Try
    End Function

    Public Function funValidarNIB(ByRef NIB As String) As Boolean
        ' Valida um Número de Identificação Bancária
        Dim n As Integer, MODULO97 As Integer, C As Double, A As Long
        Dim Pesos(31) As Byte
        Dim c2 As String

        Try
            Pesos(1) = &H55         ' Tabela de Pesos
            Pesos(2) = &H39
            Pesos(3) = &H5D
            Pesos(4) = &H13
            Pesos(5) = &H1F
            Pesos(6) = &H47
            Pesos(7) = &H4B
            Pesos(8) = &H38
            Pesos(9) = &H19
            Pesos(10) = &H33
            Pesos(11) = &H49
            Pesos(12) = &H11
            Pesos(13) = &H59
            Pesos(14) = &H26
            Pesos(15) = &H3E
            Pesos(16) = &H2D
            Pesos(17) = &H35
            Pesos(18) = &HF
            Pesos(19) = &H32
            Pesos(20) = &H5
            Pesos(21) = &H31
            Pesos(22) = &H22
            Pesos(23) = &H51
            Pesos(24) = &H4C
            Pesos(25) = &H1B
            Pesos(26) = &H5A
            Pesos(27) = &H9
            Pesos(28) = &H1E
            Pesos(29) = &H3
            Pesos(30) = &HA
            Pesos(31) = &H1

            c2 = NIB
            ' Comparing the string with Double literals converts it to a number, so the value must
            ' lie from 1E17 to 1E21; non-numeric text throws, and the Catch returns False.
            If c2 < 1.0E+17 Or c2 > 1.0E+21 Then
                funValidarNIB = False
                Exit Function
            End If
            ' Digit n uses Pesos(n + 10), so only entries 11 to 29 matter. The sum modulo 97 is
            ' then taken from 98: a sum of 500 leaves 15, giving 83, which must equal characters
            ' 20 and 21.
            For n = 1 To 19
                MODULO97 = MODULO97 + CDbl(Mid(c2, n, 1)) * Pesos(n + 10)
            Next n
            C = MODULO97 / 97
            A = Int(C) * 97
            MODULO97 = MODULO97 - A
            MODULO97 = 98 - MODULO97
            If MODULO97 = CDbl(Mid(c2, 20, 2)) Then
                funValidarNIB = True
                Exit Function
            End If
            funValidarNIB = False
        Catch ex As Exception
            subErro(ex)
            funValidarNIB = False
            Exit Function
        End Try

    End Function

    Friend Function funCheckNIB(ByRef NIB As String) As Boolean
        Dim DC As Integer
        Dim NB As Integer
        Dim DC2 As Integer

        Dim B1 As Integer
        Dim B2 As Integer
        Dim B3 As Integer
        Dim B4 As Integer
        Dim B5 As Integer
        Dim B6 As Integer
        Dim B7 As Integer
        Dim B8 As Integer
        Dim B9 As Integer
        Dim B10 As Integer
        Dim B11 As Integer
        Dim B12 As Integer
        Dim B13 As Integer
        Dim B14 As Integer
        Dim B15 As Integer
        Dim B16 As Integer
        Dim B17 As Integer
        Dim B18 As Integer
        Dim B19 As Integer
        Dim Total As Long
        Dim Parte As Long

        Try
            ' The length must be exactly 21. Each Mid$ result converts to Integer, so a non-digit
            ' character throws and ends in the Catch with False.
            If Len(NIB) <> 21 Then funCheckNIB = False : Exit Function
            B1 = Mid$(NIB, 1, 1)
            B2 = Mid$(NIB, 2, 1)
            B3 = Mid$(NIB, 3, 1)
            B4 = Mid$(NIB, 4, 1)
            B5 = Mid$(NIB, 5, 1)
            B6 = Mid$(NIB, 6, 1)
            B7 = Mid$(NIB, 7, 1)
            B8 = Mid$(NIB, 8, 1)
            B9 = Mid$(NIB, 9, 1)
            B10 = Mid$(NIB, 10, 1)
            B11 = Mid$(NIB, 11, 1)
            B12 = Mid$(NIB, 12, 1)
            B13 = Mid$(NIB, 13, 1)
            B14 = Mid$(NIB, 14, 1)
            B15 = Mid$(NIB, 15, 1)
            B16 = Mid$(NIB, 16, 1)
            B17 = Mid$(NIB, 17, 1)
            B18 = Mid$(NIB, 18, 1)
            B19 = Mid$(NIB, 19, 1)
            DC2 = Mid$(NIB, 20, 2)

            Total = B1 * 73 + B2 * 17 + B3 * 89 + B4 * 38 + B5 * 62 + B6 * 45 + B7 * 53 + B8 * 15 + B9 * 50 + B10 * 5 + B11 * 49 + B12 * 34 + B13 * 81 + B14 * 76 + B15 * 27 + B16 * 90 + B17 * 9 + B18 * 30 + B19 * 3

            Parte = Int(Total / 97)

            NB = Total - (Parte * 97)

            ' NB is Total Mod 97, and 97 - NB + 1 equals 98 - NB, the same rule as funValidarNIB:
            ' a total of 500 gives 83.
            DC = 97 - NB + 1

            If DC = DC2 Then
                funCheckNIB = True
            Else
                funCheckNIB = False
            End If
        Catch ex As Exception
            subErro(ex)
            funCheckNIB = False
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' True for a number of 0 or more. Otherwise a message names the value, e.g. "O valor da taxa
    ''' (dez) não é um número!", and the result is False.
    ''' </summary>
    Friend Function funTestaValorNãoNegativo(ByVal Valor As String, ByVal Descrição As String) As Boolean
        ' IsNumeric runs before Convert.ToDecimal, so non-numeric text never reaches the
        ' conversion; zero passes.
        If Not IsNumeric(Valor) Then
            MsgBox("O valor " & Descrição & "(" & Valor & ") não é um número!")
            Return False
        ElseIf Convert.ToDecimal(Valor) < 0 Then
            MsgBox("O valor " & Descrição & "(" & Valor & ") é negativo!")
            Return False
        End If
        Return True
    End Function

End Module
